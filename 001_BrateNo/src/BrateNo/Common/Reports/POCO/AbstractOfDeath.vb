' Holds the data for an abstract-of-death report and derives the strings the report prints.
' Callers fill the plain auto-properties, including the label texts for book, volume and page. The
' read-only properties then build names, burial location, headers and dates from those values each
' time they are read. Nothing derived is cached, so every read reflects the current property
' values; only CurrentDate is fixed, at construction.
Namespace BrateNo.Common.Reports.POCO
    Public Class AbstractOfDeath
        Public Sub New()
            ' Set once, as a short date string in the current culture, so it records when the
            ' object was created rather than when it is printed; callers may overwrite it.
            CurrentDate = Now.ToShortDateString()
        End Sub

        ''' <summary>
        ''' Builds "Last, First Middle, Suffix" and skips blank parts without leaving stray
        ''' separators. For example, Smith/John/Q/Jr gives "Smith, John Q, Jr", and Smith with a
        ''' blank first name and middle Q gives "Smith, Q".
        ''' </summary>
        Public ReadOnly Property FullName As String
            Get
                Dim newFullName As String

                ' If every part is blank, this value is returned unchanged, so the result can be
                ' Nothing or whitespace rather than an empty string.
                newFullName = LastName

                ' add first name
                If Not String.IsNullOrWhiteSpace(newFullName) And Not String.IsNullOrWhiteSpace(FirstName) Then
                    newFullName = newFullName + ", " + FirstName

                ElseIf Not String.IsNullOrWhiteSpace(FirstName) Then
                    newFullName = FirstName
                End If

                ' add middle name
                If Not String.IsNullOrWhiteSpace(newFullName) And Not String.IsNullOrWhiteSpace(MiddleName) Then
                    ' With no first name, the middle name follows the last name after a comma, in
                    ' the first name's place.
                    If String.IsNullOrWhiteSpace(FirstName) Then
                        newFullName = newFullName + ", "
                    Else
                        newFullName += " "
                    End If

                    newFullName += MiddleName
                ElseIf Not String.IsNullOrWhiteSpace(MiddleName) Then
                    newFullName = MiddleName
                End If
                'add Suffix
                If Not String.IsNullOrWhiteSpace(newFullName) And Not String.IsNullOrWhiteSpace(Suffix) Then
                    newFullName = newFullName + ", " + Suffix
                ElseIf Not String.IsNullOrWhiteSpace(Suffix) Then
                    newFullName = Suffix
                End If

                Return newFullName
            End Get
        End Property

        Public ReadOnly Property BurialLocation As String
            Get
                ' The & operator treats Nothing as empty, and the space goes in only when both
                ' parts are present. "Oak Hill" with plot "A12" gives "Oak Hill A12", and either
                ' part alone comes back bare.
                Return Cemetery &
                    If(Not String.IsNullOrWhiteSpace(Cemetery) And Not String.IsNullOrWhiteSpace(Plot), " ", "") &
                    Plot

            End Get
        End Property
        Public ReadOnly Property StateDisplay As String
            Get
                Return "STATE OF " & State
            End Get
        End Property
        Public ReadOnly Property CountyDisplay As String
            Get
                ' Removes the case-sensitive " County" suffix, so "Cook County" prints as "COUNTY
                ' OF Cook" rather than repeating the word.
                Return "COUNTY OF " & County.Replace(" County", "")
            End Get
        End Property
        Public ReadOnly Property TitleDisplay As String
            Get
                Return County + ", " + State
            End Get
        End Property
        Public ReadOnly Property FileNumberDisplay As String
            Get
                Return "FILE NO.:  " & FileNumber
            End Get
        End Property
        Public ReadOnly Property VolcertBookPage As String
            Get
                ' The labels come from the caller-set display properties. With VolCert shown and
                ' labels Vol/Book/Page, the values 3/12/45 give "Vol: 3  Book: 12  Page: 45";
                ' otherwise the whole volume segment is dropped.
                Return If(ShouldDisplayVolCert, VolCertDisplay + ": " + Volume + "  ", "") + BookDisplay + ": " + Book + "  " + PageDisplay + ": " + Page
            End Get
        End Property
        Public ReadOnly Property DateRecordedDisplay As String
            Get
                ' Each date display returns an empty string for a missing date, so the report
                ' shows a blank field; present dates use the current culture's short format.
                If Not RecordDateTime.HasValue Then
                    Return ""
                Else
                    Return RecordDateTime.Value.ToShortDateString()

                End If
            End Get
        End Property
        Public ReadOnly Property DeathDateDisplay As String
            Get
                If Not DeathDate.HasValue Then
                    Return ""
                Else
                    Return DeathDate.Value.ToShortDateString()

                End If
            End Get
        End Property
        Public ReadOnly Property DocumentDateDisplay As String
            Get
                If Not DocumentDate.HasValue Then
                    Return ""
                Else
                    Return DocumentDate.Value.ToShortDateString()

                End If
            End Get
        End Property
        Public ReadOnly Property BirthDateDisplay As String
            Get
                If Not BirthDate.HasValue Then
                    Return ""
                Else
                    Return BirthDate.Value.ToShortDateString()

                End If
            End Get
        End Property

        Public Property FirstName As String

        Public Property LastName As String

        Public Property MiddleName As String

        Public Property Suffix As String

        Public Property DeathDate As Date?

        Public Property BirthDate As Date?

        Public Property PlaceOfDeath As String

        Public Property Cemetery As String

        Public Property Plot As String

        Public Property Mother As String

        Public Property Father As String

        Public Property RecordDateTime As Date?

        Public Property State As String

        Public Property County As String

        Public Property DocumentDate As Date?

        Public Property Clerk As String

        Public Property OfficeName As String

        Public Property CurrentDate As String

        Public Property Book As String

        Public Property Volume As String

        Public Property Page As String

        Public Property FileNumber As String

        Public Property BookDisplay As String

        Public Property VolCertDisplay As String

        Public Property PageDisplay As String

        Public Property ShouldDisplayVolCert As Boolean

        Public Property Gender As String
    End Class
End Namespace
