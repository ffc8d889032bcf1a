' Handles Torrens certificates: adding one, reading the auto-indexing option, building the
' certificate-type pick list, and producing certificate numbers from a stored counter and a format
' template. Certificate data goes through a lazily created TorrensCertificateDal. The counter
' (option torrens_nextnumber) and the template (option torrens_format) are read and written
' through OptionsDal and UtilitiesProcessor instances created on each call.
' GetRealTimeTorrensNumber renders the counter with the template, asks IsCertificateNumberUsed
' whether that text exists, and raises the stored counter by one until it does not. _ReplaceTag
' fills each bracketed tag and zero-pads it where a width is given.
Imports System.Text.RegularExpressions
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.DAL
Imports BrateNo.Common.Entities

Public Class TorrensCertificateProcessor

#Region " Class Level Methods and Properties "

    ''' <summary>
    ''' Each DAL is built on its first .Value read and reused afterwards, and _connectionString is
    ''' only read at that moment.
    ''' </summary>
    Private _torrensCertificateDal As Lazy(Of TorrensCertificateDal)
    Private _optionsDal As Lazy(Of OptionsDal)
    ReadOnly _connectionString As String


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Configuration)>
    Public Sub New()

        _InitializeDals()

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Configuration)>
    Public Sub New(connectionString As String)

        _connectionString = connectionString
        _InitializeDals()

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Configuration)>
    Private Sub _InitializeDals()

        _torrensCertificateDal = New Lazy(Of TorrensCertificateDal)(
            Function()
                Return _LoadTorrensCertificateDal()
            End Function)

        _optionsDal = New Lazy(Of OptionsDal)(
            Function()
                Return _LoadOptionsDal()
            End Function)

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Configuration)>
    Private Function _LoadOptionsDal() As OptionsDal

        ' A blank or missing connection string falls back to the parameterless OptionsDal
        ' constructor, and _LoadTorrensCertificateDal follows the same rule.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New OptionsDal()
        Else
            Return New OptionsDal(_connectionString)
        End If

    End Function


#End Region

#Region " Certificate Methods "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Configuration)>
    Private Function _LoadTorrensCertificateDal() As TorrensCertificateDal

        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New TorrensCertificateDal()
        Else
            Return New TorrensCertificateDal(_connectionString)
        End If

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Sub AddTorrensCertificateEntity(certificateToAdd As TorrensCertificateEntity)

        _torrensCertificateDal.Value.AddTorrensCertificateEntity(certificateToAdd, Nothing)

    End Sub

#End Region

#Region " Auto Document Indexing "

    Public Function GetAutoDocumentIndexingOption() As Boolean

        Dim autoDocIndexing = _optionsDal.Value.GetOptionValue(New OptionCriteria("torrens_AutoDocumentIndexing"))
        ' Indexing defaults to on. Only "no" or "false", in any letter case, turn it off, so a
        ' missing value, "0" or "off" all still give True.
        Dim autoDocIndexingAsBool = True

        If Not String.IsNullOrWhiteSpace(autoDocIndexing) Then
            If autoDocIndexing.Equals("no", StringComparison.OrdinalIgnoreCase) _
            OrElse autoDocIndexing.Equals("false", StringComparison.OrdinalIgnoreCase) Then
                autoDocIndexingAsBool = False
            End If
        End If

        Return autoDocIndexingAsBool

    End Function

#End Region

#Region " Certificate Type Methods "

    Public Function GetCertificateTypesForSelection(criteria As TorrensCertificateLookupItemCriteria) As List(Of StandardComboBoxItem)

        Dim typeList = _torrensCertificateDal.Value.GetCertificateTypesForSelection()

        ' IncludeDummyFirstItem is nullable, and Nothing counts as False, so no placeholder is
        ' added.
        If criteria.IncludeDummyFirstItem.GetValueOrDefault() Then
            ' The placeholder has value 0 and empty display text unless FirstItemText is
            ' non-blank. It is inserted into the list the DAL returned, and that same list is
            ' returned.
            Dim dummyFirstItem As New StandardComboBoxItem(0, String.Empty)

            If Not String.IsNullOrWhiteSpace(criteria.FirstItemText) Then
                dummyFirstItem.DisplayText = criteria.FirstItemText
            End If

            ' Insert a dummy item as the first item
            typeList.Insert(0, dummyFirstItem)
        End If

        Return typeList

    End Function

#End Region

#Region " Numbering Methods "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetCertificateID(certificateNumber As String) As Integer

        Return _torrensCertificateDal.Value.GetCertificateID(certificateNumber)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetCertificateInternalTypeForCertificateType(certificateTypeId As Integer) As TorrensCertificateInternalTypes

        Return _torrensCertificateDal.Value.GetCertificateInternalTypeForCertificateType(certificateTypeId)

    End Function

    Public Function GetRealTimeTorrensNumber() As String

        ' The loop body reads and writes the counter through this OptionsDal, while the loop
        ' condition reads it through UtilitiesProcessor in _GetRealTimeTorrensNumber; both use the
        ' torrens_nextnumber key.
        Dim optionsProcessor = New OptionsDal(_connectionString)
        Dim nextNumber As String = String.Empty
        Dim nextNumberItemsIncrement As Integer
        Dim originalNextNumber As Integer
        Dim nextNumberFormat As String
        Dim originalNextNumberString As String


        ' Increment the next number until the generated number is not in use
        While IsCertificateNumberUsed(_GetRealTimeTorrensNumber())

            ' Without an [inc] tag, such as [inc] or [inc:3], the rendered number does not depend
            ' on the counter. Raising the counter could never produce a different value, so the
            ' loop would never end, and throwing stops it.
            If Not Regex.IsMatch(GetFormatForNumber(), "\[inc(:+\d+)?\]") Then
                Throw New Exception("The generated Torrens number is already in use and the number format has no increment tag.")
            End If

            nextNumber = optionsProcessor.GetOptionValue(New OptionCriteria("torrens_nextnumber"))
            ' A missing or non-numeric stored value counts as 0, so the counter restarts at 1.
            nextNumberItemsIncrement = If(IsNumeric(nextNumber), CType(nextNumber, Integer), 0)
            nextNumberItemsIncrement += 1

            ' Saving the new value is what lets the next loop check render a different number. For
            ' example, with template [inc:3]-[doy] on day 45, if 007-45 is taken the counter goes
            ' from 7 to 8 and 008-45 is checked next.
            optionsProcessor.SetOption(New OptionCriteria("torrens_nextnumber", nextNumberItemsIncrement.ToString()), Nothing)

        End While

        nextNumberFormat = GetFormatForNumber()

        ' The result uses the counter value the loop stopped on, and that value is not advanced
        ' here. A repeat call returns the same number until the counter changes or that number is
        ' recorded as used.
        originalNextNumberString = optionsProcessor.GetOptionValue(New OptionCriteria("torrens_nextnumber"))

        ' If the counter is not numeric, originalNextNumber stays 0 and [inc] renders as 0, padded
        ' when a width is given.
        If IsNumeric(originalNextNumberString) Then
            originalNextNumber = CType(originalNextNumberString, Integer)
        End If

        Return FormatTorrensNumber(originalNextNumber, nextNumberFormat)

    End Function

    ''' <summary>
    ''' Runs the same search as the parameterless overload, except that each counter write goes
    ''' through outsideContext. The reads in the loop condition and after it still use their own DAL
    ''' instances.
    ''' </summary>
    Public Function GetRealTimeTorrensNumber(outsideContext As DataAccess.Data.BrateNoDataContext) As String


        Dim optionsProcessor = New OptionsDal(_connectionString)
        Dim nextNumber As String = String.Empty
        Dim nextNumberItemsIncrement As Integer
        Dim originalNextNumber As Integer
        Dim nextNumberFormat As String
        Dim originalNextNumberString As String


        ' Increment the next number until the generated number is not in use
        While IsCertificateNumberUsed(_GetRealTimeTorrensNumber())

            If Not Regex.IsMatch(GetFormatForNumber(), "\[inc(:+\d+)?\]") Then
                Throw New Exception("The generated Torrens number is already in use and the number format has no increment tag.")
            End If

            nextNumber = optionsProcessor.GetOptionValue(New OptionCriteria("torrens_nextnumber"))
            nextNumberItemsIncrement = If(IsNumeric(nextNumber), CType(nextNumber, Integer), 0)
            nextNumberItemsIncrement += 1
            optionsProcessor.SetOption(New OptionCriteria("torrens_nextnumber") With {.OptionValue = nextNumberItemsIncrement.ToString()}, outsideContext)

        End While

        nextNumberFormat = GetFormatForNumber()

        originalNextNumberString = optionsProcessor.GetOptionValue(New OptionCriteria("torrens_nextnumber"))

        If IsNumeric(originalNextNumberString) Then
            originalNextNumber = CType(originalNextNumberString, Integer)
        End If

        Return FormatTorrensNumber(originalNextNumber, nextNumberFormat)


    End Function


    Public Function IsCertificateNumberUsed(certificateNumber As String) As Boolean

        Return _torrensCertificateDal.Value.IsCertificateNumberUsed(certificateNumber)

    End Function


    Private Function GetFormatForNumber() As String

        Dim optionsDal As New OptionsDal(_connectionString)
        ' A missing or whitespace-only torrens_format option falls back to the default template,
        ' which pads the counter to three digits and then appends the year.
        Dim format = optionsDal.GetOptionValue(New OptionCriteria("torrens_format"))
        Dim strFormat = String.Empty

        If String.IsNullOrWhiteSpace(format) Then
            ' _GetRealTimeTorrensNumber also takes its format from here, so it uses the same
            ' default.
            strFormat = "[inc:3][year]"
        Else
            strFormat = format
        End If

        Return strFormat

    End Function

    ''' <summary>
    ''' Each tag is replaced in turn, and a tag absent from the template changes nothing. Tags must
    ''' be lowercase in the template, because _ReplaceTag lowercases the tag name and its pattern is
    ''' case-sensitive. Date.Now is read again for each date tag.
    ''' </summary>
    Public Function FormatTorrensNumber(torrensNumber As Integer, numberFormatting As String) As String

        Dim formattedNumber As String = numberFormatting

        formattedNumber = _ReplaceTag(formattedNumber, "[inc]", torrensNumber.ToString())
        formattedNumber = _ReplaceTag(formattedNumber, "[year]", Date.Now.Year.ToString())
        formattedNumber = _ReplaceTag(formattedNumber, "[doy]", Date.Now.DayOfYear.ToString())
        formattedNumber = _ReplaceTag(formattedNumber, "[mil]", Format(Date.Now, "HHmmss"))
        formattedNumber = _ReplaceTag(formattedNumber, "[mil0]", Format(Date.Now, "HHmm0"))

        Return formattedNumber

    End Function

    ''' <summary>
    ''' Reads the counter through GetNextTorrensNumber and writes back that value plus one as two
    ''' separate calls. A non-integer stored value makes the read throw before anything is written.
    ''' </summary>
    Public Sub IncrementNextAvailableTorrensNumber()

        Dim optionsProcessor As New UtilitiesProcessor(_connectionString)

        optionsProcessor.SetOption(New OptionCriteria("torrens_nextnumber", GetNextTorrensNumber() + 1))

    End Sub

    Public Function GetNextTorrensNumber() As Integer

        Dim optionsProcessor As New UtilitiesProcessor(_connectionString)
        Dim nextNumber As String = optionsProcessor.GetOption(New OptionCriteria("torrens_nextnumber"))

        ' CType throws for empty or non-numeric text, and the exception is rethrown with the
        ' option key in its message and the original as InnerException.
        Try
            Return CType(nextNumber, Integer)
        Catch ex As Exception
            Throw New Exception(String.Format("Could not convert the value for key: {0} to an integer", "torrens_nextnumber"), ex)
        End Try


    End Function

    Private Function _GetRealTimeTorrensNumber() As String


        Dim generatedDocTorrensNumber As String = String.Empty
        Dim optionsProcessor As New UtilitiesProcessor(_connectionString)
        Dim torrensNbr As String = optionsProcessor.GetOption(New OptionCriteria("torrens_nextnumber"))
        Dim numberFormat As String = GetFormatForNumber()

        ' A non-numeric counter yields an empty string, and that empty string is what the loop in
        ' GetRealTimeTorrensNumber passes to IsCertificateNumberUsed.
        If IsNumeric(torrensNbr) Then
            generatedDocTorrensNumber = _FormatTorrensNumber(CInt(torrensNbr), numberFormat)
        End If

        Return generatedDocTorrensNumber

    End Function

    ''' <summary>
    ''' Performs the same substitutions as FormatTorrensNumber and serves the loop's availability
    ''' check.
    ''' </summary>
    Private Function _FormatTorrensNumber(torrensNumber As Integer, numberFormatting As String) As String

        Dim formattedNumber As String = numberFormatting

        formattedNumber = _ReplaceTag(formattedNumber, "[inc]", torrensNumber.ToString())
        formattedNumber = _ReplaceTag(formattedNumber, "[year]", Date.Now.Year.ToString())
        formattedNumber = _ReplaceTag(formattedNumber, "[doy]", Date.Now.DayOfYear.ToString())
        formattedNumber = _ReplaceTag(formattedNumber, "[mil]", Format(Date.Now, "HHmmss"))
        formattedNumber = _ReplaceTag(formattedNumber, "[mil0]", Format(Date.Now, "HHmm0"))


        Return formattedNumber

    End Function


    Private Function _ReplaceTag(source As String, tag As String, value As String) As String

        ' Finds the first run of digits in the matched tag text, which is then read as the pad
        ' width.
        Dim numericalLengthPattern As New Regex("(\d+)")
        Dim length As Integer
        Dim replacementValue As String

        Dim modifiedTagCore = tag.Replace("[", "")
        modifiedTagCore = modifiedTagCore.Replace("]", "")
        modifiedTagCore = modifiedTagCore.ToLower()

        ' Matches the tag name followed by an optional width of one or more colons and digits,
        ' such as [inc] or [inc:3]. [mil] does not match [mil0], because the name must be followed
        ' by a colon or a closing bracket.
        Dim pattern As New Regex("\[" & modifiedTagCore & "(:+\d+)?\]")

        Dim replacedValue = source
        For Each tagMatch As Match In pattern.Matches(source)
            Dim tagPattern As String = tagMatch.Value

            ' Default the length to 0
            length = CInt(Val(numericalLengthPattern.Match(tagPattern).Value))
            ' Val gives 0 when the tag has no digits, so [inc] is inserted unpadded. With [inc:3]
            ' and value 7 the width is 3, giving 007, while 1234 stays 1234 because PadLeft never
            ' truncates. For [mil0] the first digits are the 0 in its name, so the width is 0.
            If length > 0 Then
                replacementValue = value.PadLeft(length, "0"c)
            Else
                replacementValue = value
            End If

            ' String.Replace swaps every copy of that exact tag text, so a repeated tag is filled
            ' everywhere at once, and a later duplicate match finds nothing left to replace.
            replacedValue = replacedValue.Replace(tagPattern, replacementValue)
        Next

        Return replacedValue

    End Function

#End Region

End Class
