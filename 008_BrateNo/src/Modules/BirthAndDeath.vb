Imports System.Data.OleDb
Imports System.Text

' The birth and death records module: the search criteria of BirthDeathSearchControl, the record
' kinds, the option keys the options page and frmDocument read, and the search over the
' BirthAndDeath rows and the documents they belong to.
Namespace Tyler.BirthAndDeath

    ''' <summary>
    ''' Holds the two enums that SearchCriteria and the repository's Search share: which kind of
    ''' record to return, and how a name field is matched.
    ''' </summary>
    Public Class Enums
        ''' <summary>
        ''' Both adds no record-type condition. Birth and Death are sent to the database by name
        ''' through ToString. When rows are read back, a RecordType of "Death" in any case becomes
        ''' Death, and any other value, blank included, becomes Birth.
        ''' </summary>
        Public Enum Types
            Both
            Birth
            Death
        End Enum

        ''' <summary>0 Starts With, 1 Ends With, 2 Contains, 3 Equals (as the search control lists them).</summary>
        Public Enum StringSearchTypes
            StartsWith
            EndsWith
            Contains
            ''' <summary>
            ''' Equals gives an exact "=" comparison. Every other kind becomes a LIKE pattern with %
            ''' wildcards, and Contains is also what any value outside these four falls back to.
            ''' </summary>
            [Equals]
        End Enum
    End Class

    Namespace Options
        ''' <summary>
        ''' Option key strings. The two department keys take their values from BrateNo.Common.Keys,
        ''' so both places name the same option. The others are literal here.
        ''' </summary>
        Public Module Keys
            Public Const BirthDepartment As String = BrateNo.Common.Keys.BirthAndDeathOptionKeys.BirthDepartment
            Public Const DeathDepartment As String = BrateNo.Common.Keys.BirthAndDeathOptionKeys.DeathDepartment
            Public Const BirthInstrument As String = "birthdeath_birthinstrument"
            Public Const DeathInstrument As String = "birthdeath_deathinstrument"
            Public Const LifetimeBirthCopies As String = "birthdeath_lifetime_birth_copies"
            Public Const SecurityPaperNumberFormat As String = "birthdeath_security_paper_number_format"
            Public Const NextBirthNumber As String = "birthdeath_next_birth_number"
            Public Const LastInCurrentBatch As String = "birthdeath_last_in_current_batch"
        End Module
    End Namespace

    ''' <summary>
    ''' Unset properties add no condition. The defaults, Type Both, Gender "Both" and Contains for
    ''' each name, also filter nothing, so a new instance matches every record.
    ''' </summary>
    Public Class SearchCriteria
        Public Property SearchTitle As String
        Public Property DocNumberFrom As String
        Public Property DocNumberTo As String
        Public Property Type As Enums.Types = Enums.Types.Both
        Public Property DocDateFrom As Date?
        Public Property DocDateTo As Date?
        ''' <summary>"male", "female", or "Both" for either.</summary>
        Public Property Gender As String = "Both"
        Public Property RecDateFrom As Date?
        Public Property RecDateTo As Date?
        Public Property FirstName As String
        Public Property FirstNameTypeSearch As Enums.StringSearchTypes = Enums.StringSearchTypes.Contains
        Public Property LastName As String
        Public Property LastNameTypeSearch As Enums.StringSearchTypes = Enums.StringSearchTypes.Contains
        Public Property BirthDateFrom As Date?
        Public Property BirthDateTo As Date?
        Public Property Mother As String
        Public Property MotherTypeSearch As Enums.StringSearchTypes = Enums.StringSearchTypes.Contains
        Public Property DeathDateFrom As Date?
        Public Property DeathDateTo As Date?
        Public Property Father As String
        Public Property FatherTypeSearch As Enums.StringSearchTypes = Enums.StringSearchTypes.Contains
        ''' <summary>
        ''' Plain text. Only its digits count, and they are compared after each record's stored SSN
        ''' has been decrypted, not in SQL.
        ''' </summary>
        Public Property DecryptedSsn As String
    End Class

    Namespace Domain
        ''' <summary>One birth or death record with the number and dates of its document.</summary>
        Public Class BirthAndDeath
            ''' <summary>
            ''' Search fills the record fields from the BirthAndDeath row and DocNumber and the two
            ''' dates from the joined Documents row. Cemetery, Plot and Informant are not selected,
            ''' so they stay Nothing there.
            ''' </summary>
            Public Property BirthDeathID As Integer
            Public Property DocID As Integer
            Public Property DocNumber As String
            Public Property DocumentDate As Date?
            Public Property RecordDateTime As Date?
            Public Property Type As Enums.Types
            Public Property FirstName As String
            Public Property MiddleName As String
            Public Property LastName As String
            Public Property Suffix As String
            Public Property Gender As String
            Public Property Mother As String
            Public Property Father As String
            Public Property Ssn As String
            Public Property BirthDate As Date?
            Public Property DeathDate As Date?
            Public Property CityBirth As String
            Public Property CountyBirth As String
            Public Property PlaceOfDeath As String
            Public Property Cemetery As String
            Public Property Plot As String
            Public Property Informant As String
        End Class
    End Namespace

    Namespace Data
        ''' <summary>
        ''' Each Repository creates its own BirthAndDeathRepository when constructed.
        ''' </summary>
        Public Class Repository
            Public ReadOnly Property BirthsAndDeaths As New BirthAndDeathRepository
        End Class

        Public Class BirthAndDeathRepository

            ''' <summary>The key the stored SSNs of birth and death records are encrypted with (as AppUpdates' version 7 left them).</summary>
            Public Const SSN_KEY As String = "ENCRYPTION_KEY_PLACEHOLDER"

            ''' <summary>The records matching every criterion given; blank text and empty dates are no criterion.</summary>
            Public Function Search(ByVal criteria As SearchCriteria) As List(Of Domain.BirthAndDeath)
                ' WHERE 1 = 1 lets every condition be appended with " AND " whether or not it
                ' comes first. The LEFT JOIN keeps records without a document, but a
                ' document-number or document-date condition drops them, because a comparison with
                ' NULL is never true.
                Dim sql As New StringBuilder("SELECT b.BirthDeathID, b.DocID, d.DocNumber, d.DocumentDate, d.RecordDateTime, b.RecordType, b.FirstName, b.MiddleName, b.LastName, b.Suffix, b.Gender, b.Mother, b.Father, b.Ssn, b.BirthDate, b.DeathDate, b.CityBirth, b.CountyBirth, b.PlaceOfDeath FROM BirthAndDeath b LEFT JOIN Documents d ON d.DocID = b.DocID WHERE 1 = 1")
                ' OleDb binds "?" placeholders by position, so this list must follow their order
                ' in sql; add appends the condition and its value together to keep them in step.
                Dim values As New List(Of Object)
                Dim add = Sub(condition As String, value As Object)
                              sql.Append(" AND ").Append(condition)
                              values.Add(value)
                          End Sub
                ' Empty text means no condition. For example, "Sm" with StartsWith becomes
                ' "b.LastName LIKE ?" bound to "Sm%", and with Contains it is bound to "%Sm%".
                Dim addText = Sub(column As String, text As String, searchType As Enums.StringSearchTypes)
                                  If String.IsNullOrEmpty(text) Then Exit Sub
                                  Select Case searchType
                                      Case Enums.StringSearchTypes.Equals : add(column & " = ?", text)
                                      Case Enums.StringSearchTypes.StartsWith : add(column & " LIKE ?", text & "%")
                                      Case Enums.StringSearchTypes.EndsWith : add(column & " LIKE ?", "%" & text)
                                      Case Else : add(column & " LIKE ?", "%" & text & "%")
                                  End Select
                              End Sub
                ' Each bound applies on its own and both are inclusive, so only a From date gives
                ' an open-ended range.
                Dim addRange = Sub(column As String, fromDate As Date?, toDate As Date?)
                                   If fromDate.HasValue Then add(column & " >= ?", fromDate.Value)
                                   If toDate.HasValue Then add(column & " <= ?", toDate.Value)
                               End Sub

                ' A Nothing criteria object is replaced by defaults, which return every record.
                If criteria Is Nothing Then criteria = New SearchCriteria
                ' From alone is an exact match. From and To form an inclusive range, and To alone
                ' is an upper bound. The comparison is textual, so From "100" and To "200" also
                ' admit "1000".
                If Not String.IsNullOrEmpty(criteria.DocNumberFrom) Then
                    If String.IsNullOrEmpty(criteria.DocNumberTo) Then
                        add("d.DocNumber = ?", criteria.DocNumberFrom)
                    Else
                        add("d.DocNumber >= ?", criteria.DocNumberFrom)
                    End If
                End If
                If Not String.IsNullOrEmpty(criteria.DocNumberTo) Then add("d.DocNumber <= ?", criteria.DocNumberTo)
                ' Sends "Birth" or "Death", the enum name.
                If criteria.Type <> Enums.Types.Both Then add("b.RecordType = ?", criteria.Type.ToString())
                ' A blank Gender or "Both" in any case adds no condition. Any other text must
                ' equal the stored value.
                If Not String.IsNullOrEmpty(criteria.Gender) AndAlso Not criteria.Gender.Equals("Both", StringComparison.OrdinalIgnoreCase) Then add("b.Gender = ?", criteria.Gender)
                addRange("d.DocumentDate", criteria.DocDateFrom, criteria.DocDateTo)
                addRange("d.RecordDateTime", criteria.RecDateFrom, criteria.RecDateTo)
                addRange("b.BirthDate", criteria.BirthDateFrom, criteria.BirthDateTo)
                addRange("b.DeathDate", criteria.DeathDateFrom, criteria.DeathDateTo)
                addText("b.FirstName", criteria.FirstName, criteria.FirstNameTypeSearch)
                addText("b.LastName", criteria.LastName, criteria.LastNameTypeSearch)
                addText("b.Mother", criteria.Mother, criteria.MotherTypeSearch)
                addText("b.Father", criteria.Father, criteria.FatherTypeSearch)
                ' The SSN is stored encrypted (its digits, as the document window saves it), so it is matched once
                ' read; the search bar's SSN box sends its mask ("   -  -") when left empty: only digits make it a criterion.
                Dim ssnDigits = New String(If(criteria.DecryptedSsn, "").Where(AddressOf Char.IsDigit).ToArray())
                ' Appended after all conditions so that ORDER BY ends the statement.
                sql.Append(" ORDER BY b.LastName, b.FirstName, d.DocNumber")

                Dim records As New List(Of Domain.BirthAndDeath)
                Using cn As New OleDbConnection(modMain.DBConStr)
                    cn.Open()
                    Using cmd As New OleDbCommand(sql.ToString(), cn)
                        ' The "?" name is ignored, because OleDb matches parameters by the order
                        ' they are added.
                        For Each value In values
                            cmd.Parameters.AddWithValue("?", value)
                        Next
                        Using dr = cmd.ExecuteReader()
                            While dr.Read()
                                ' Appending "" turns DBNull into an empty string, and a missing
                                ' DocID becomes 0. An SSN is decrypted with SSN_KEY only when the
                                ' stored value is not blank, so an empty column stays "".
                                records.Add(New Domain.BirthAndDeath With {
                                    .BirthDeathID = CInt(dr("BirthDeathID")), .DocID = CInt(If(IsDBNull(dr("DocID")), 0, dr("DocID"))),
                                    .DocNumber = dr("DocNumber") & "", .DocumentDate = AsDate(dr("DocumentDate")), .RecordDateTime = AsDate(dr("RecordDateTime")),
                                    .Type = If(String.Equals(dr("RecordType") & "", "Death", StringComparison.OrdinalIgnoreCase), Enums.Types.Death, Enums.Types.Birth),
                                    .FirstName = dr("FirstName") & "", .MiddleName = dr("MiddleName") & "", .LastName = dr("LastName") & "", .Suffix = dr("Suffix") & "",
                                    .Gender = dr("Gender") & "", .Mother = dr("Mother") & "", .Father = dr("Father") & "", .Ssn = If(dr("Ssn") & "" = "", "", New BrateNoSecUtil.Security().Decrypt(dr("Ssn") & "", SSN_KEY)),
                                    .BirthDate = AsDate(dr("BirthDate")), .DeathDate = AsDate(dr("DeathDate")),
                                    .CityBirth = dr("CityBirth") & "", .CountyBirth = dr("CountyBirth") & "", .PlaceOfDeath = dr("PlaceOfDeath") & ""})
                            End While
                        End Using
                    End Using
                End Using
                ' Runs in memory because the stored SSNs are encrypted. The decrypted value must
                ' equal the digits exactly, so an SSN stored with dashes would not match.
                ' RemoveAll keeps the SQL sort order of the survivors.
                If ssnDigits <> "" Then records.RemoveAll(Function(r) r.Ssn <> ssnDigits)
                Return records
            End Function

            ''' <summary>
            ''' DBNull and Nothing both become an empty Date? so nullable date properties can be set
            ''' directly. Any other value goes through CDate.
            ''' </summary>
            Private Shared Function AsDate(ByVal value As Object) As Date?
                If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
                Return CDate(value)
            End Function

        End Class
    End Namespace

End Namespace
