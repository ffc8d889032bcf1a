' Reads cash drawers, the cash payment type and custom field lookups from the database and shapes
' them into plain objects or combo box items. Each method opens its own data context and disposes
' it before returning, so every query is run with ToList or SingleOrDefault inside the Using
' block. GetCashDrawers builds one composable query and narrows it by the criteria. When receipt
' ids are given, it also adds the drawers those receipts reference, and GetCashDrawersForSelection
' reuses that result for combo boxes.
Imports BrateNo.Common.Criteria
Imports System.Linq.Expressions
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common

Namespace DAL
    Partial Public Class ReceiptDal

#Region "Cash Drawers"

        ''' <summary>
        ''' Lists drawers ordered by name, optionally active only and only those of the given
        ''' workstation, plus the drawers used by the given receipts.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Function GetCashDrawers(criteria As CashDrawerCriteria) As List(Of CashDrawer)
            Using context As New Data.BrateNoDataContext(_connectionString)
                ' Nothing runs here yet; the later Where and Union calls build onto this projected
                ' query. A drawer whose Active column is null is treated as inactive.
                Dim cashDrawers = (From cashDrawerEntity In context.CashDrawerEntities()
                    Order By cashDrawerEntity.Name
                    Select New CashDrawer With
                    {
                        .CashDrawerId = cashDrawerEntity.CashDrawerID,
                        .IsActive = cashDrawerEntity.Active.HasValue AndAlso cashDrawerEntity.Active.Value,
                        .Name = cashDrawerEntity.Name,
                        .Workstation = cashDrawerEntity.Workstation
                    })

                If Not criteria.IncludeInactive Then
                    cashDrawers = cashDrawers.Where(Function(result) result.IsActive)
                End If

                ' A null, empty or whitespace-only filter means no workstation restriction;
                ' otherwise only drawers whose Workstation equals the filter exactly are kept.
                If Not String.IsNullOrWhiteSpace(criteria.WorkstationFilter) Then
                    cashDrawers = cashDrawers.Where(Function(result) result.Workstation = criteria.WorkstationFilter)
                End If

                ' This is for the case that the Cash Drawer couldn't be found in the workstation filter anymore
                ' but a receipt already exists with it and the user is currently opening it to take
                ' a look at the data
                If criteria.IncludeCashDrawerFromReceiptIds.Any() Then
                    ' This query ignores IncludeInactive and WorkstationFilter. For example, an
                    ' inactive drawer on another workstation that receipt 7 uses is still returned
                    ' when 7 is in the list. Receipts without a drawer add nothing.
                    Dim additionalCashDrawers = (From cd In context.CashDrawerEntities()
                        Join r In context.ReceiptEntities() On cd.CashDrawerID Equals r.CashDrawerId.Value
                        Where criteria.IncludeCashDrawerFromReceiptIds.Contains(r.ReceiptId) AndAlso r.CashDrawerId.HasValue
                        Select New CashDrawer With
                          {
                              .CashDrawerId = cd.CashDrawerID,
                              .IsActive = cd.Active.HasValue AndAlso cd.Active.Value,
                              .Name = cd.Name,
                              .Workstation = cd.Workstation
                          })

                    ' Union drops duplicates, so a drawer matched by both the filtered query and
                    ' the receipt query appears once.
                    cashDrawers = cashDrawers.Union(additionalCashDrawers)
                End If

                ' The query must be run here, while the context is still open.
                Return cashDrawers.ToList()
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Function GetCashDrawersForSelection(criteria As CashDrawerCriteria) As List(Of StandardComboBoxItem)
            ' Same filtering rules as GetCashDrawers; each drawer's name becomes the display text
            ' and its id the value.
            Dim cashDrawers = GetCashDrawers(criteria)
            Return (From result In cashDrawers Select New StandardComboBoxItem With {.DisplayText = result.Name, .Value = result.CashDrawerId}).ToList()
        End Function

#End Region

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Function GetCashPaymentTypeID() As Integer
            Using context As New Data.BrateNoDataContext(_connectionString)
                ' The cash type is found by the literal name "Cash". SingleOrDefault returns 0
                ' when no row matches and throws when more than one does.
                Return (From paymentTypeEntity In context.PaymentTypeEntities()
                    Where paymentTypeEntity.Name = "Cash"
                    Select paymentTypeEntity.PaymentTypeID).SingleOrDefault()
            End Using
        End Function

        Public Function GetCustomFieldGroupsForSelection() As List(Of StandardComboBoxItem)
            Using context As New Data.BrateNoDataContext(_connectionString)
                ' Groups are sorted by name, with the group id as the item value.
                Return (From cfge In context.CustomFieldGroupEntities Order By cfge.GroupName
                    Select New StandardComboBoxItem With
                    {
                        .DisplayText = cfge.GroupName,
                        .Value = cfge.FieldGroupID
                    }).ToList()
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Function GetCustomFieldsForSelection() As List(Of StandardComboBoxItem)
            Using context As New Data.BrateNoDataContext(_connectionString)
                ' Fields are sorted by name, with the field id as the item value.
                Return (From customFieldEntity In context.CustomFieldEntities Order By customFieldEntity.FieldName
                    Select New StandardComboBoxItem With
                    {
                        .DisplayText = customFieldEntity.FieldName,
                        .Value = customFieldEntity.FieldId
                    }).ToList()
            End Using
        End Function

    End Class
End Namespace
