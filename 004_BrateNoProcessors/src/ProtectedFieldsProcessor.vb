' Loads and saves the configured list of protected fields through a data-access object created on
' first use, then blanks matching properties on entities passed in by the caller. Each public
' Clear method takes an entity seen through one interface, the PropertyInfo array of its concrete
' type, and usually an InterfaceMapping for that interface. It keeps only the properties the
' interface maps to, finds the protected entries for one table whose comma-separated
' ObjectPropertyNames include the property name, and sets matching String properties to
' String.Empty. Some methods also reset a companion summary text or id property when a match is
' cleared.
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Interfaces

Imports System.Reflection
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.DataAccess.DAL

Public Class ProtectedFieldsProcessor
    ''' <summary>
    ''' Holds the data-access object behind a Lazy, so constructing the processor never builds it;
    ''' the first .Value read does. It is assigned inside _InitializeDals rather than the
    ''' constructor, which is why it cannot be ReadOnly.
    ''' </summary>
    Private _protectedFieldsDal As Lazy(Of ProtectedFieldsDal)
    ''' <summary>
    ''' Stays Nothing when the parameterless constructor is used, which makes
    ''' _LoadProtectedFieldsDal pick the data-access object's own default constructor.
    ''' </summary>
    Private ReadOnly _connectionString As String


    ''' <summary>
    ''' Default constructor that uses the default ConnectionString when accessing the database.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WillNotFix)>
    Public Sub New()
        Call _InitializeDals()
    End Sub

    ''' <summary>
    ''' Constructor that allows accepting a specific ConnectionString to be used when accessing the database.
    ''' </summary>
    ''' <param name="connectionString">The value to be used as the ConnectionString when acessing the database.</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WillNotFix)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString

        ' The factory lambda captures Me and reads _connectionString only when .Value is first
        ' read, by which point this assignment has already run.
        Call _InitializeDals()
    End Sub

    ''' <summary>
    ''' Initializes the Data Access Layers (DALs) for the Processor to utilize when accessing the database.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WillNotFix)>
    Private Sub _InitializeDals()
        ' The Lazy(Of T)(Func) constructor uses ExecutionAndPublication thread safety, so
        ' concurrent first calls still create a single data-access object.
        _protectedFieldsDal = New Lazy(Of ProtectedFieldsDal)(
            Function()
                Return _LoadProtectedFieldsDal()
            End Function)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WillNotFix)>
    Private Function _LoadProtectedFieldsDal() As ProtectedFieldsDal
        ' A whitespace-only value counts as missing; for example "   " produces the
        ' default-constructed data-access object.
        Return If(String.IsNullOrWhiteSpace(_connectionString), New ProtectedFieldsDal(), New ProtectedFieldsDal(_connectionString))
    End Function

    ''' <summary>
    ''' Each of the three data methods below simply forwards to the lazily created data-access
    ''' object; whichever is called first triggers its construction.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WillNotTest)>
    Public Function GetAvailableProtectedFields() As List(Of MelriBexFieldEntity)
        Return _protectedFieldsDal.Value.GetAvailableProtectedFields()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WillNotTest)>
    Public Sub SaveProtectedFields(selectedFieldIds As List(Of Integer))
        _protectedFieldsDal.Value.SaveProtectedFields(selectedFieldIds)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WillNotTest)>
    Public Function GetSelectedProtectedFields() As List(Of MelriBexProtectedFieldEntity)
        Return _protectedFieldsDal.Value.GetSelectedProtectedFields()
    End Function


#Region "Interface Field Clear"
#Region "IProtectedDocumentInstrument"

    ''' <summary>
    ''' Clears document-instrument properties whose names appear in protected entries for the
    ''' "docinstruments" table. Changes are made through reflection on the object the interface
    ''' reference points to.
    ''' </summary>
    Public Sub ClearProtectedDocumentInstrumentInterfaceFields(ByRef protectedDocument As IProtectedDocumentInstrument, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos As PropertyInfo(), interfaceMap As InterfaceMapping)
        ' Only properties whose public getter or setter is listed in interfaceMap.TargetMethods
        ' are considered. Other properties of the concrete type are never touched.
        For Each pi In propertyInfos.Where(Function(p) _isPropertyImplementedByInterface(interfaceMap, p)).ToList()
            ' The table filter does not depend on pi, so every iteration produces the same list.
            Dim instrumentFields = protectedFields.Where(Function(f) f.MelriBexFieldEntity.Table.Equals("docinstruments", StringComparison.OrdinalIgnoreCase)).ToList()
            ' Split(",") does not trim, and Contains is an exact, case-sensitive match. For
            ' example, "Book, Page" yields " Page", which does not match "Page". If two entries
            ' list the same name, SingleOrDefault throws InvalidOperationException.
            Dim protectedField = instrumentFields.Where(Function(f) f.MelriBexFieldEntity.ObjectPropertyNames.Split(",").ToList().Contains(pi.Name)).SingleOrDefault()

            If protectedField Is Nothing Then
                Continue For
            End If

            '' Only clearing string field type
            If pi.PropertyType.FullName.ToLower().Contains("string") Then
                ' PropertyInfo.SetValue throws ArgumentException if the property has no set
                ' accessor, so every protected String property on the interface must be writable.
                pi.SetValue(protectedDocument, String.Empty)
            End If
        Next
    End Sub

#End Region

#Region "IProtectedDocument"

    Public Sub ClearProtectedDocumentInterfaceFields(ByRef protectedDocument As IProtectedDocument, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos As PropertyInfo(), interfaceMap As InterfaceMapping)
        For Each pi In propertyInfos.Where(Function(p) _isPropertyImplementedByInterface(interfaceMap, p)).ToList()
            Dim instrumentFields = protectedFields.Where(Function(f) f.MelriBexFieldEntity.Table.Equals("documents", StringComparison.OrdinalIgnoreCase)).ToList()
            Dim protectedField = instrumentFields.Where(Function(f) f.MelriBexFieldEntity.ObjectPropertyNames.Split(",").ToList().Contains(pi.Name)).SingleOrDefault()

            If protectedField Is Nothing Then
                Continue For
            End If

            '' Only clearing string field type
            If pi.PropertyType.FullName.ToLower().Contains("string") Then
                pi.SetValue(protectedDocument, String.Empty)
            End If

            ' This test sits outside the String check. Any matched property whose name contains
            ' "mortgage" or "consideration", in any case, also blanks ConsiderationMortgage, even
            ' when that property is not a String.
            If pi.Name.ToLower().Contains("mortgage") OrElse pi.Name.ToLower().Contains("consideration") Then
                protectedDocument.ConsiderationMortgage = String.Empty
            End If

        Next
    End Sub

#End Region

#Region "IProtectedParty"

    ''' <summary>
    ''' See - https://www.codeproject.com/Tips/1074317/How-to-Generically-Detect-Which-Properties-are-Imp
    ''' </summary>
    Private Shared Function _isPropertyImplementedByInterface(interfaceMap As InterfaceMapping, propertyInfo As PropertyInfo) As Boolean
        ' Array.IndexOf returns -1 when the accessor is absent from the mapping. GetGetMethod
        ' returns Nothing for a missing or non-public getter, which also gives -1.
        Dim targetGetMethodIndex As Integer = Array.IndexOf(interfaceMap.TargetMethods, propertyInfo.GetGetMethod())
        Dim targetSetMethodIndex As Integer = Array.IndexOf(interfaceMap.TargetMethods, propertyInfo.GetSetMethod())
        ' Either accessor is enough. A property with only a mapped setter still counts as
        ' implemented by the interface.
        Dim isImplementedOnInterface As Boolean = targetGetMethodIndex <> -1 OrElse targetSetMethodIndex <> -1

        '' Return condition
        _isPropertyImplementedByInterface = isImplementedOnInterface
    End Function

    ''' <summary>
    ''' Clears "parties" entries. Entries with Type 1 apply when partyType is PrincipalParty, and
    ''' entries with Type 2 apply when it is PrincipalSigningParty. Any other partyType clears
    ''' nothing.
    ''' </summary>
    Public Sub ClearProtectedPartyInterfaceFields(ByRef protectedParty As IProtectedParty, partyType As PartyTypes, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos As PropertyInfo(), partyInterfaceMap As InterfaceMapping)
        For Each pi In propertyInfos.Where(Function(p) _isPropertyImplementedByInterface(partyInterfaceMap, p)).ToList()
            Dim partyFields = protectedFields.Where(Function(f) f.MelriBexFieldEntity.Table.Equals("parties", StringComparison.OrdinalIgnoreCase)).ToList()
            ' Entries with a null Type never match either lookup. Two Type 1 entries naming the
            ' same property make SingleOrDefault throw.
            Dim protectedPrincipalField = partyFields.Where(Function(f) f.MelriBexFieldEntity.ObjectPropertyNames.Split(",").ToList().Contains(pi.Name) AndAlso f.MelriBexFieldEntity.Type.HasValue AndAlso f.MelriBexFieldEntity.Type.Value = 1).SingleOrDefault()
            Dim protectedSigningPartyField = partyFields.Where(Function(f) f.MelriBexFieldEntity.ObjectPropertyNames.Split(",").ToList().Contains(pi.Name) AndAlso f.MelriBexFieldEntity.Type.HasValue AndAlso f.MelriBexFieldEntity.Type.Value = 2).SingleOrDefault()

            ' Both lookups run for every property, but only the one that fits partyType decides
            ' whether the property is cleared.
            If partyType = PartyTypes.PrincipalParty AndAlso protectedPrincipalField IsNot Nothing Then
                _ClearProtectedPartyInterfaceFields(pi, protectedParty)
            ElseIf partyType = PartyTypes.PrincipalSigningParty AndAlso protectedSigningPartyField IsNot Nothing Then
                _ClearProtectedPartyInterfaceFields(pi, protectedParty)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears grantor properties using only Type 1 "parties" entries. Unlike
    ''' ClearProtectedPartyInterfaceFields, the type is fixed rather than chosen by a PartyTypes
    ''' argument.
    ''' </summary>
    Public Sub ClearProtectedGrantorInterfaceFields(ByRef protectedGrantor As IProtectedGrantor, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos As PropertyInfo(), grantorInterfaceMap As InterfaceMapping)
        For Each pi In propertyInfos.Where(Function(p) _isPropertyImplementedByInterface(grantorInterfaceMap, p)).ToList()
            Dim partyFields = protectedFields.Where(Function(f) f.MelriBexFieldEntity.Table.Equals("parties", StringComparison.OrdinalIgnoreCase)).ToList()
            Dim protectedGrantorField = partyFields.Where(Function(f) f.MelriBexFieldEntity.ObjectPropertyNames.Split(",").ToList().Contains(pi.Name) AndAlso f.MelriBexFieldEntity.Type.HasValue AndAlso f.MelriBexFieldEntity.Type.Value = 1).SingleOrDefault()

            If protectedGrantorField Is Nothing Then
                Continue For
            End If

            '' Only clearing string field type
            If pi.PropertyType.FullName.ToLower().Contains("string") Then
                pi.SetValue(protectedGrantor, String.Empty)

                ' Nested inside the String check, so GrantorInformation is blanked only when a
                ' String property is cleared and its lowered name contains "name" or "grantor",
                ' e.g. "GrantorName".
                If pi.Name.ToLower().Contains("name") OrElse pi.Name.ToLower().Contains("grantor") Then
                    protectedGrantor.GrantorInformation = String.Empty
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Mirrors the grantor method, but matches only Type 2 "parties" entries and blanks
    ''' GranteeInformation instead.
    ''' </summary>
    Public Sub ClearProtectedGranteeInterfaceFields(ByRef protectedGrantee As IProtectedGrantee, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos As PropertyInfo(), granteeInterfaceMap As InterfaceMapping)
        For Each pi In propertyInfos.Where(Function(p) _isPropertyImplementedByInterface(granteeInterfaceMap, p)).ToList()
            Dim partyFields = protectedFields.Where(Function(f) f.MelriBexFieldEntity.Table.Equals("parties", StringComparison.OrdinalIgnoreCase)).ToList()
            Dim protectedGranteeField = partyFields.Where(Function(f) f.MelriBexFieldEntity.ObjectPropertyNames.Split(",").ToList().Contains(pi.Name) AndAlso f.MelriBexFieldEntity.Type.HasValue AndAlso f.MelriBexFieldEntity.Type.Value = 2).SingleOrDefault()

            If protectedGranteeField Is Nothing Then
                Continue For
            End If

            '' Only clearing string field type
            If pi.PropertyType.FullName.ToLower().Contains("string") Then
                pi.SetValue(protectedGrantee, String.Empty)

                ' For example, a String property "GranteeName" clears both itself and
                ' GranteeInformation, while a String property "GranteeCode" clears only itself.
                If pi.Name.ToLower().Contains("name") OrElse pi.Name.ToLower().Contains("grantee") Then
                    protectedGrantee.GranteeInformation = String.Empty
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Shared by both partyType branches above. It blanks the String property, and for names
    ''' containing "name", "grantor" or "grantee" it also blanks PartyInformation.
    ''' </summary>
    Private Sub _ClearProtectedPartyInterfaceFields(propertyInfo As PropertyInfo, protectedParty As IProtectedParty)
        '' Only clearing string field type
        If propertyInfo.PropertyType.FullName.ToLower().Contains("string") Then
            propertyInfo.SetValue(protectedParty, String.Empty)

            If propertyInfo.Name.ToLower().Contains("name") OrElse propertyInfo.Name.ToLower().Contains("grantor") _
                OrElse propertyInfo.Name.ToLower().Contains("grantee") Then
                protectedParty.PartyInformation = String.Empty
            End If
        End If
    End Sub

#End Region

#Region "IProtectedPartyAddress"

    ''' <summary>
    ''' Same Type 1/Type 2 selection by partyType as the party method, applied to "partyaddresses"
    ''' entries. Address clearing has no companion summary field.
    ''' </summary>
    Public Sub ClearProtectedPartyAddressInterfaceFields(ByRef protectedParty As IProtectedPartyAddress, partyType As PartyTypes, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos As PropertyInfo(), partyAddressInterfaceMap As InterfaceMapping)
        For Each pi In propertyInfos.Where(Function(p) _isPropertyImplementedByInterface(partyAddressInterfaceMap, p)).ToList()
            ' The table filter is case-insensitive; property-name matching below stays exact and
            ' case-sensitive.
            Dim partyFields = protectedFields.Where(Function(f) f.MelriBexFieldEntity.Table.Equals("partyaddresses", StringComparison.OrdinalIgnoreCase)).ToList()
            Dim protectedPrincipalField = partyFields.Where(Function(f) f.MelriBexFieldEntity.ObjectPropertyNames.Split(",").ToList().Contains(pi.Name) AndAlso f.MelriBexFieldEntity.Type.HasValue AndAlso f.MelriBexFieldEntity.Type.Value = 1).SingleOrDefault()
            Dim protectedSigningPartyField = partyFields.Where(Function(f) f.MelriBexFieldEntity.ObjectPropertyNames.Split(",").ToList().Contains(pi.Name) AndAlso f.MelriBexFieldEntity.Type.HasValue AndAlso f.MelriBexFieldEntity.Type.Value = 2).SingleOrDefault()

            If partyType = PartyTypes.PrincipalParty AndAlso protectedPrincipalField IsNot Nothing Then
                _ClearProtectedPartyAddressInterfaceFields(pi, protectedParty)
            ElseIf partyType = PartyTypes.PrincipalSigningParty AndAlso protectedSigningPartyField IsNot Nothing Then
                _ClearProtectedPartyAddressInterfaceFields(pi, protectedParty)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only String properties are cleared; matched non-String address properties keep their values.
    ''' </summary>
    Private Sub _ClearProtectedPartyAddressInterfaceFields(propertyInfo As PropertyInfo, protectedParty As IProtectedPartyAddress)
        '' Only clearing string field type
        If propertyInfo.PropertyType.FullName.ToLower().Contains("string") Then
            propertyInfo.SetValue(protectedParty, String.Empty)
        End If
    End Sub

#End Region

#Region "IProtectedAssessorNumber"

    ''' <summary>
    ''' Blanks String properties listed in "assessornumbers" entries. There is no type split and no
    ''' companion field.
    ''' </summary>
    Public Sub ClearProtectedAssessorNumberInterfaceFields(ByRef protectedAssessor As IProtectedAssessorNumber, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos As PropertyInfo(), assessorInterfaceMap As InterfaceMapping)
        For Each pi In propertyInfos.Where(Function(p) _isPropertyImplementedByInterface(assessorInterfaceMap, p)).ToList()
            Dim instrumentFields = protectedFields.Where(Function(f) f.MelriBexFieldEntity.Table.Equals("assessornumbers", StringComparison.OrdinalIgnoreCase)).ToList()
            Dim protectedField = instrumentFields.Where(Function(f) f.MelriBexFieldEntity.ObjectPropertyNames.Split(",").ToList().Contains(pi.Name)).SingleOrDefault()

            If protectedField Is Nothing Then
                Continue For
            End If

            '' Only clearing string field type
            If pi.PropertyType.FullName.ToLower().Contains("string") Then
                pi.SetValue(protectedAssessor, String.Empty)

            End If

        Next
    End Sub

#End Region

#Region "IProtectedLegal"

    ''' <summary>
    ''' Blanks legal-description properties matched against entries from either the "legals" or the
    ''' "subdivisions" table.
    ''' </summary>
    Public Sub ClearProtectedLegalInterfaceFields(ByRef protectedLegal As IProtectedLegal, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos As PropertyInfo(), legalInterfaceMap As InterfaceMapping)
        For Each pi In propertyInfos.Where(Function(p) _isPropertyImplementedByInterface(legalInterfaceMap, p)).ToList()
            ' Accepting both tables means a subdivision entry naming a property also clears it on
            ' the legal interface.
            Dim instrumentFields = protectedFields.Where(Function(f) f.MelriBexFieldEntity.Table.Equals("legals", StringComparison.OrdinalIgnoreCase) OrElse f.MelriBexFieldEntity.Table.Equals("subdivisions", StringComparison.OrdinalIgnoreCase)).ToList()
            ' Unlike the other methods, both sides are lowered here. "LotNumber" matches an entry
            ' listing "lotnumber", although spaces after commas still prevent a match.
            Dim protectedField = instrumentFields.Where(Function(f) f.MelriBexFieldEntity.ObjectPropertyNames.ToLower().Split(",").ToList().Contains(pi.Name.ToLower())).SingleOrDefault()

            If protectedField Is Nothing Then
                Continue For
            End If

            '' Only clearing string field type
            If pi.PropertyType.FullName.ToLower().Contains("string") Then
                pi.SetValue(protectedLegal, String.Empty)
            End If

        Next
    End Sub

#End Region

#Region "IProtectedReceipt"

    ''' <summary>
    ''' No InterfaceMapping is taken, so every property in propertyInfos is checked. Which
    ''' properties are eligible depends entirely on the array the caller passes.
    ''' </summary>
    Public Sub ClearProtectedReceiptInterfaceFields(ByRef protectedReceipt As IProtectedReceipt, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos As PropertyInfo())
        For Each pi In propertyInfos
            ' Only "receipts" entries apply; matching is exact and case-sensitive.
            Dim instrumentFields = protectedFields.Where(Function(f) f.MelriBexFieldEntity.Table.Equals("receipts", StringComparison.OrdinalIgnoreCase)).ToList()
            Dim protectedField = instrumentFields.Where(Function(f) f.MelriBexFieldEntity.ObjectPropertyNames.Split(",").ToList().Contains(pi.Name)).SingleOrDefault()

            If protectedField Is Nothing Then
                Continue For
            End If

            '' Only clearing string field type
            If pi.PropertyType.FullName.ToLower().Contains("string") Then
                pi.SetValue(protectedReceipt, String.Empty)

            End If

        Next
    End Sub

#End Region

#Region "IProtectedCity"

    ''' <summary>
    ''' Clears properties named by "cities" entries.
    ''' </summary>
    Public Sub ClearProtectedCityInterfaceFields(ByRef protectedCity As IProtectedCity, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos As PropertyInfo(), cityInterfaceMap As InterfaceMapping)
        For Each pi In propertyInfos.Where(Function(p) _isPropertyImplementedByInterface(cityInterfaceMap, p)).ToList()
            Dim cityFields = protectedFields.Where(Function(f) f.MelriBexFieldEntity.Table.Equals("cities", StringComparison.OrdinalIgnoreCase)).ToList()
            Dim protectedField = cityFields.Where(Function(f) f.MelriBexFieldEntity.ObjectPropertyNames.Split(",").ToList().Contains(pi.Name)).SingleOrDefault()

            If protectedField Is Nothing Then
                Continue For
            End If

            '' Only clearing string field type
            If pi.PropertyType.FullName.ToLower().Contains("string") Then
                pi.SetValue(protectedCity, String.Empty)
                ' CityId is reset to Nothing, its type's default, only when a String property was
                ' matched and blanked. A matched non-String property leaves CityId untouched.
                protectedCity.CityId = Nothing
            End If

        Next
    End Sub

#End Region

#Region "IProtectedSubdivision"

    ''' <summary>
    ''' Same pattern as the city method, for "subdivisions" entries. The same entries can also clear
    ''' properties through ClearProtectedLegalInterfaceFields.
    ''' </summary>
    Public Sub ClearProtectedSubdivisionInterfaceFields(ByRef protectedSubdivision As IProtectedSubdivision, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos As PropertyInfo(), subdivisionInterfaceMap As InterfaceMapping)
        For Each pi In propertyInfos.Where(Function(p) _isPropertyImplementedByInterface(subdivisionInterfaceMap, p)).ToList()
            Dim cityFields = protectedFields.Where(Function(f) f.MelriBexFieldEntity.Table.Equals("subdivisions", StringComparison.OrdinalIgnoreCase)).ToList()
            Dim protectedField = cityFields.Where(Function(f) f.MelriBexFieldEntity.ObjectPropertyNames.Split(",").ToList().Contains(pi.Name)).SingleOrDefault()

            If protectedField Is Nothing Then
                Continue For
            End If

            '' Only clearing string field type
            If pi.PropertyType.FullName.ToLower().Contains("string") Then
                pi.SetValue(protectedSubdivision, String.Empty)
                ' SubdivisionId is reset alongside each blanked String property. The id is reset
                ' only under the String check, as in the city method.
                protectedSubdivision.SubdivisionId = Nothing
            End If
        Next
    End Sub

#End Region
#Region "IProtectedDocumentClasss"

    ''' <summary>
    ''' Blanks document-class String properties named by "docclasses" entries, with exact,
    ''' case-sensitive name matching.
    ''' </summary>
    Public Sub ClearProtectedDocumentClassInterfaceFields(ByRef protectedDocumentClasses As IProtectedDocumentClass, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos As PropertyInfo(), classInterfaceMap As InterfaceMapping)
        For Each pi In propertyInfos.Where(Function(p) _isPropertyImplementedByInterface(classInterfaceMap, p)).ToList()
            Dim classFields = protectedFields.Where(Function(f) f.MelriBexFieldEntity.Table.Equals("docclasses", StringComparison.OrdinalIgnoreCase)).ToList()
            Dim protectedField = classFields.Where(Function(f) f.MelriBexFieldEntity.ObjectPropertyNames.Split(",").ToList().Contains(pi.Name)).SingleOrDefault()

            If protectedField Is Nothing Then
                Continue For
            End If

            '' Only clearing string field type
            If pi.PropertyType.FullName.ToLower().Contains("string") Then
                pi.SetValue(protectedDocumentClasses, String.Empty)

            End If

        Next
    End Sub

#End Region

#Region "IProtectedCustomField"

    ''' <summary>
    ''' Blanks custom-field String properties named in "CustomFieldValues" entries.
    ''' </summary>
    Public Sub ClearProtectedCustomFieldInterfaceFields(ByRef customField As IProtectedCustomField, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos As PropertyInfo(), customFieldInterfaceMap As InterfaceMapping)
        For Each pi In propertyInfos.Where(Function(p) _isPropertyImplementedByInterface(customFieldInterfaceMap, p)).ToList()
            ' OrdinalIgnoreCase lets a stored table name such as "customfieldvalues" still match
            ' the mixed-case literal.
            Dim customFieldFields = protectedFields.Where(Function(f) f.MelriBexFieldEntity.Table.Equals("CustomFieldValues", StringComparison.OrdinalIgnoreCase)).ToList()
            Dim protectedField = customFieldFields.Where(Function(f) f.MelriBexFieldEntity.ObjectPropertyNames.Split(",").ToList().Contains(pi.Name)).SingleOrDefault()

            If protectedField Is Nothing Then
                Continue For
            End If

            '' Only clearing string field type
            If pi.PropertyType.FullName.ToLower().Contains("string") Then
                pi.SetValue(customField, String.Empty)
            End If

        Next
    End Sub

#End Region

#End Region

End Class
