' Reads and writes instrument rows, and the department and group links to instruments, through a
' BrateNoDataContext built from one stored connection string. Each public method opens its own
' context in a Using block and disposes it before returning, so no tracked entities or open
' connections are shared between calls. Most methods look a row up by key with SingleOrDefault,
' change or remove it, and commit with SaveChanges. Two methods send raw SQL instead: one
' renumbers an instrument and one inserts an instrument under an explicit identity value.
Imports System.Data.Entity
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.BrateNoExceptions
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Resources
Imports BrateNo.DataAccess.Data
Imports BrateNo.Security.Util
Imports MoreLinq

Namespace DAL
    Partial Public Class InstrumentDal

#Region " Constructors "

        ''' <summary>
        ''' Without an argument, the connection string comes from the application settings entry
        ''' PrimaryConnectionString.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
        Public Sub New()
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
        Public Sub New(ByVal connectionString As String)
            Me._connectionString = connectionString
        End Sub

#End Region

#Region " Sql connection "

        ''' <summary>
        ''' This string is the only state the class holds; each method builds a fresh context from
        ''' it.
        ''' </summary>
        Private ReadOnly _connectionString As String

#End Region

#Region " Public Instrument DAL methods "

        ''' <summary>
        ''' Changes the key of one instrument row in place; if no row has existingInstrumentId, the
        ''' UPDATE affects no rows and no error is raised.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MaintenanceUtilityMethod)>
        Public Sub UpdateInstrumentId(ByVal existingInstrumentId As Integer, ByVal newInstrumentId As Integer)
            Using context = New BrateNoDataContext(_connectionString)
                ' Both ids are Integers, so the interpolated text holds only digits and a possible
                ' minus sign.
                Dim sql As String = $"UPDATE Instruments SET InstrumentID = {newInstrumentId} "
                sql += $"WHERE InstrumentID = {existingInstrumentId}"
                context.Database.ExecuteSqlCommand(sql)
            End Using
        End Sub

        ''' <summary>
        ''' With insertIdentity True and a nonzero InstrumentId, the row is written under that exact
        ''' id; otherwise Entity Framework adds it and the database assigns the id.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MaintenanceUtilityMethod)>
        Public Sub AddInstrument(ByVal instrument As InstrumentEntity, Optional ByVal insertIdentity As Boolean = False)
            Using context = New BrateNoDataContext(_connectionString)
                ' Example: insertIdentity True with InstrumentId 0 fails this test and takes the
                ' Else branch, so the caller's id request is dropped and a new identity is
                ' generated.
                If insertIdentity AndAlso instrument.InstrumentId <> 0 Then
                    ' force identity insert
                    Dim sql As String =
                            "SET IDENTITY_INSERT [dbo].[Instruments] ON; INSERT INTO Instruments " &
                            "(InstrumentID, Name, Code, CanRelease, Restricted, HasLabelsDefined, ShowNotesTab, " &
                            "IsDocumentType, Active, ShowMainTab, ShowFeeTab, ShowRelatingTab, ShowLegalsTab, " &
                            "ShowExtendedTab, ShowAssessorTab, ShowCollateralTab, DocLabel, LienSearch, " &
                            "DocLabel2, SalesReport, eRecord, MortgageRegistration, PT55, ExportToiDoc, ShowBirthTab, " &
                            "ShowDeathTab, ShowBusinessRegistrationTab, IsProtected) VALUES "
                    ' Holds 28 placeholders, {0} to {27}, one for each column listed above and in
                    ' the same order. Adding a column means changing the column list, this string
                    ' and newEntry together.
                    Dim insertNameValueVal As String =
                            "({0}, {1}, {2}, 
                                  {3}, {4}, {5}, 
                                  {6}, 
                                  {7}, 
                                  {8}, 
                                  {9}, 
                                  {10}, 
                                  {11}, 
                                  {12}, 
                                  {13}, 
                                  {14}, 
                                  {15}, 
                                  {16}, {17}, 
                                  {18}, {19}, 
                                  {20}, 
                                  {21}, 
                                  {22}, 
                                  {23}, 
                                  {24}, 
                                  {25}, 
                                  {26},
                                  {27});"
                    ' Null strings become empty strings and Booleans become 1 or 0; a nullable
                    ' flag that is Nothing is written as 0, so it is stored as false rather than
                    ' NULL. DocumentLabel2 fills the DocLabel2 column at index 18.
                    Dim newEntry As Object() = {
                        instrument.InstrumentId,
                        instrument.Name,
                        If(instrument.Code, String.Empty),
                        If(instrument.CanRelease, 1, 0),
                        If(instrument.Restricted, 1, 0),
                        If(instrument.HasLabelsDefined, 1, 0),
                        If(instrument.ShowNotesTab, 1, 0),
                        If(instrument.IsDocumentType IsNot Nothing AndAlso instrument.IsDocumentType.Value, 1, 0),
                        If(instrument.Active IsNot Nothing AndAlso instrument.Active.Value, 1, 0),
                        If(instrument.ShowMainTab IsNot Nothing AndAlso instrument.ShowMainTab.Value, 1, 0),
                        If(instrument.ShowFeeTab IsNot Nothing AndAlso instrument.ShowFeeTab.Value, 1, 0),
                        If(instrument.ShowRelatingTab IsNot Nothing AndAlso instrument.ShowRelatingTab.Value, 1, 0),
                        If(instrument.ShowLegalsTab IsNot Nothing AndAlso instrument.ShowLegalsTab.Value, 1, 0),
                        If(instrument.ShowExtendedTab IsNot Nothing AndAlso instrument.ShowExtendedTab.Value, 1, 0),
                        If(instrument.ShowAssessorTab IsNot Nothing AndAlso instrument.ShowAssessorTab.Value, 1, 0),
                        If(instrument.ShowCollateralTab IsNot Nothing AndAlso instrument.ShowCollateralTab.Value, 1, 0),
                        If(instrument.DocLabel, String.Empty),
                        If(instrument.LienSearch IsNot Nothing AndAlso instrument.LienSearch.Value, 1, 0),
                        If(instrument.DocumentLabel2, String.Empty),
                        If(instrument.SalesReport IsNot Nothing AndAlso instrument.SalesReport.Value, 1, 0),
                        If(instrument.ERecord IsNot Nothing AndAlso instrument.ERecord.Value, 1, 0),
                        If(instrument.MortgageRegistration IsNot Nothing AndAlso
                           instrument.MortgageRegistration.Value, 1, 0),
                        If(instrument.PT55 IsNot Nothing AndAlso instrument.PT55.Value, 1, 0),
                        If(instrument.ExportToiDoc IsNot Nothing AndAlso instrument.ExportToiDoc.Value, 1, 0),
                        If(instrument.ShowBirthTab IsNot Nothing AndAlso instrument.ShowBirthTab.Value, 1, 0),
                        If(instrument.ShowDeathTab IsNot Nothing AndAlso instrument.ShowDeathTab.Value, 1, 0),
                        If(
                            instrument.ShowBusinessRegistrationTab IsNot Nothing AndAlso
                            instrument.ShowBusinessRegistrationTab.Value, 1, 0),
                        If(instrument.IsProtected, 1, 0)
                    }
                    Dim insertSql = sql + insertNameValueVal

                    ' Entity Framework turns each {n} into a parameter bound to newEntry(n), so
                    ' the values are not spliced into the text. IDENTITY_INSERT ON is placed in
                    ' the same batch as the INSERT so that the setting is in effect when the row
                    ' is written.
                    context.Database.ExecuteSqlCommand(insertSql, newEntry)

                    ' Sent as a separate command after the insert succeeds; if the insert throws,
                    ' this line is not reached.
                    context.Database.ExecuteSqlCommand("SET IDENTITY_INSERT [dbo].[Instruments] OFF;")
                Else
                    ' The InstrumentId set on the entity is not used as the key here, and
                    ' SaveChanges writes back the id the database generated.
                    context.InstrumentEntities.Add(instrument)
                    context.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Sets BookTypeId to Nothing on one instrument; an id with no match leaves everything
        ''' unchanged.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UpdateMethod)>
        Public Sub ClearBookTypeID(ByVal instrumentId As Integer)
            Using context = New BrateNoDataContext(_connectionString)
                ' SingleOrDefault returns Nothing when no row matches and throws if more than one
                ' row shares the id.
                Dim instrument As InstrumentEntity =
                        (From instrumentEntity In context.InstrumentEntities
                         Where instrumentEntity.InstrumentId = instrumentId
                         Select instrumentEntity).SingleOrDefault

                If instrument IsNot Nothing Then
                    instrument.BookTypeId = Nothing
                    context.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Same lookup as ClearBookTypeID, but clears FieldGroupId instead.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UpdateMethod)>
        Public Sub ClearFieldGroupId(ByVal instrumentId As Integer)
            Using context = New BrateNoDataContext(_connectionString)
                Dim instrument As InstrumentEntity =
                        (From instrumentEntity In context.InstrumentEntities
                         Where instrumentEntity.InstrumentId = instrumentId
                         Select instrumentEntity).SingleOrDefault

                If instrument IsNot Nothing Then
                    instrument.FieldGroupId = Nothing
                    context.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Deletes a single department link by its own key, not by instrument id; a missing key is
        ''' a no-op.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DeletionMethod)>
        Public Sub DeleteDepartmentInstrument(ByVal deptInstrumentId As Integer)
            Using context = New BrateNoDataContext(_connectionString)
                Dim instrument As DepartmentInstrumentEntity =
                        (From die In context.DepartmentInstrumentEntities
                         Where die.DepartmentInstrumentId = deptInstrumentId
                         Select die).SingleOrDefault

                If instrument IsNot Nothing Then
                    context.DepartmentInstrumentEntities.Remove(instrument)
                    context.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Removes every department link whose InstrumentID matches, for example before the
        ''' instrument itself is deleted.
        ''' </summary>
        Public Sub DeleteDepartmentInstrumentsForInstrument(ByVal instrumentID As Integer)
            Using context = New BrateNoDataContext(_connectionString)
                ' find the entity
                Dim diQuery = (From entity In context.DepartmentInstrumentEntities
                               Where entity.InstrumentID = instrumentID
                               Select entity).ToList

                ' ToList loads the matches before the loop, so removing entities does not change
                ' the sequence being enumerated. The Any check skips SaveChanges when nothing
                ' matched, and one SaveChanges commits every removal at once.
                If diQuery.Any Then
                    ' first delete all items
                    For Each di In diQuery
                        context.DepartmentInstrumentEntities.Remove(di)
                    Next

                    ' then commit the delete..
                    context.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Removes only the instrument row; department links are deleted separately by
        ''' DeleteDepartmentInstrumentsForInstrument.
        ''' </summary>
        Public Sub DeleteInstrument(ByVal instrumentID As Integer)
            Using context = New BrateNoDataContext(_connectionString)
                Dim instrument As InstrumentEntity =
                        (From ie In context.InstrumentEntities
                         Where ie.InstrumentId = instrumentID
                         Select ie).SingleOrDefault

                If instrument IsNot Nothing Then
                    context.InstrumentEntities.Remove(instrument)
                    context.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Deletes one instrument-group membership by its InstrumentGroupInstrumentId; the
        ''' instrument and the group themselves stay.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DeletionMethod)>
        Public Sub DeleteInstrumentGroupInstrument(ByVal instrumentGroupInstrumentId As Integer)
            Using context = New BrateNoDataContext(_connectionString)
                Dim instrumentInstrumentGroup As InstrumentGroupInstrumentEntity =
                        (From entity In context.InstrumentGroupInstrumentEntities
                         Where entity.InstrumentGroupInstrumentId = instrumentGroupInstrumentId
                         Select entity).SingleOrDefault

                If instrumentInstrumentGroup IsNot Nothing Then
                    context.InstrumentGroupInstrumentEntities.Remove(instrumentInstrumentGroup)
                    context.SaveChanges()
                End If
            End Using
        End Sub

#End Region

    End Class
End Namespace
