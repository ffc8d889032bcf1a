' Loads one recorded document by ID from ServerDataDC and holds what is needed to re-check it: the
' primary instrument's name, book and page, its consideration, mortgage amount and expiration
' date, its ordered grantor and grantee parties, and the instrument schema's rekey fields. Open
' drives the loading and calls LoadFields only when a primary instrument exists. The properties
' return the stored lists and dictionary themselves, so callers share this object's state. Calling
' Open again adds to the party lists, which are never cleared, while the field map is rebuilt.
Imports BrateNo.Classes.DTO

Namespace BrateNo
    Public Class DocValidator
        Private mDocID As Integer
        ''' <summary>
        ''' Keyed by the workflow field's FieldKey, with one entry for each rekey field of the
        ''' primary instrument's schema.
        ''' </summary>
        Private mFields As New System.Collections.Generic.Dictionary(Of String, ValidationInfo)
        Private mInstrument As String
        Private mBook As String
        Private mPage As String
        Private mGrantors As New System.Collections.Generic.List(Of PartyInfo)
        Private mGrantees As New System.Collections.Generic.List(Of PartyInfo)
        Private mConsideration As Decimal?

        Public Sub New()

        End Sub

        ''' <summary>
        ''' If no document matches DocID, it returns without changing any state. d and i are
        ''' deferred queries, so Any and First each query the database.
        ''' </summary>
        Public Sub Open(DocID As Integer)
            Using db As New ServerDataDC
                Dim d = From doc In db.Documents Where doc.DocID = DocID
                Dim i = From di In db.DocInstruments Where di.DocID = DocID AndAlso di.IsPrimary = True Select di
                If d.Any Then
                    Dim m = d.First
                    mDocID = m.DocID
                    mConsideration = m.Consideration
                    _expirationDate = m.ExpirationDate
                    _mortgageAmount = m.MortgageAmount
                    ' Without a primary instrument, Instrument, book and page stay Nothing and
                    ' mFields keeps whatever it held before.
                    If i.Any Then
                        Dim p = i.First
                        mInstrument = p.Instrument.Name
                        mBook = p.Book
                        mPage = p.Page
                        LoadFields(p.InstrumentID)
                    End If

                    ' PartyType 1 is read as grantors, in SortOrder order, so list position
                    ' follows the stored sort.
                    Dim grnts = From p In db.Parties Where p.DocID = mDocID AndAlso p.PartyType = 1 Order By p.SortOrder
                    For Each p In grnts
                        Dim cnt As New PartyInfo
                        cnt.Name = p.PartyName
                        cnt.PartyID = p.PartyID
                        ' A party with no address row keeps Nothing in every address field and
                        ' still gets added.
                        If p.PartyAddress IsNot Nothing Then
                            cnt.Address1 = p.PartyAddress.Address1
                            cnt.Address2 = p.PartyAddress.Address2
                            cnt.City = p.PartyAddress.City
                            cnt.State = p.PartyAddress.State
                            cnt.Zip = p.PartyAddress.Zip
                        End If
                        mGrantors.Add(cnt)
                    Next
                    ' PartyType 2 is read as grantees, ordered the same way as grantors.
                    Dim gnts = From p In db.Parties Where p.DocID = mDocID AndAlso p.PartyType = 2 Order By p.SortOrder
                    For Each p In gnts
                        Dim cnt As New PartyInfo
                        cnt.Name = p.PartyName
                        cnt.PartyID = p.PartyID
                        If p.PartyAddress IsNot Nothing Then
                            cnt.Address1 = p.PartyAddress.Address1
                            cnt.Address2 = p.PartyAddress.Address2
                            cnt.City = p.PartyAddress.City
                            cnt.State = p.PartyAddress.State
                            cnt.Zip = p.PartyAddress.Zip
                        End If
                        mGrantees.Add(cnt)
                    Next

                End If
            End Using
        End Sub

        ''' <summary>
        ''' Joins each workflow field to its schema field, then to the instrument whose workflow
        ''' schema owns that field, and keeps only fields flagged ReKey for InstID. It opens its own
        ''' data context, separate from Open's.
        ''' </summary>
        Private Sub LoadFields(InstID As Integer)
            Using db As New ServerDataDC
                Dim rs = From f In db.WorkflowFields Join sf In db.WorkflowSchemaFields On f.FieldID Equals sf.FieldID Join i In db.Instruments On sf.WorkflowSchema.SchemaID Equals i.WorkflowSchemaID
                         Where sf.ReKey = True And i.InstrumentID = InstID
                         Select f
                mFields.Clear()
                For Each f In rs
                    Dim p As New ValidationInfo
                    p.FieldName = f.FieldName
                    p.Overridden = False
                    p.Valid = False
                    ' Every field starts invalid and not overridden. Dictionary.Add throws if the
                    ' query yields the same FieldKey twice.
                    mFields.Add(f.FieldKey, p)
                Next
            End Using
        End Sub

        Public ReadOnly Property Instrument As String
            Get
                Return mInstrument
            End Get
        End Property

        Public ReadOnly Property Grantors As System.Collections.Generic.List(Of PartyInfo)
            Get
                Return mGrantors
            End Get
        End Property

        Public ReadOnly Property Grantees As System.Collections.Generic.List(Of PartyInfo)
            Get
                Return mGrantees
            End Get
        End Property

        ''' <summary>
        ''' ValidationInfo is a structure, so reading an entry gives a copy, and changing Valid or
        ''' Overridden only sticks when the entry is assigned back into the dictionary.
        ''' </summary>
        Public ReadOnly Property RekeyFields As System.Collections.Generic.Dictionary(Of String, ValidationInfo)
            Get
                Return mFields
            End Get
        End Property

        Public ReadOnly Property Consideration As Decimal?
            Get
                Return mConsideration
            End Get
        End Property

        Public ReadOnly Property MortgageAmount As Decimal?
            Get
                Return _mortgageAmount
            End Get
        End Property

        Private _mortgageAmount As Decimal?

        Public ReadOnly Property ExpirationDate As System.DateTime?
            Get
                Return _expirationDate
            End Get
        End Property

        Private _expirationDate As System.DateTime?

        Public Structure ValidationInfo
            Public FieldName As String
            Public Overridden As Boolean
            Public Valid As Boolean
        End Structure

        Public Structure PartyInfo
            Public Name As String
            Public Address1 As String
            Public Address2 As String
            Public City As String
            Public State As String
            Public Zip As String
            ''' <summary>
            ''' Nullable, though Open always sets it from the stored party.
            ''' </summary>
            Public PartyID As Integer?
        End Structure

    End Class

End Namespace
