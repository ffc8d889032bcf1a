Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.POCO.Results
''' <summary>
''' DocumentReportDocumentResult is a data structure that represents detailed information about a document, 
''' including its associated parties, return address, and financial details. It is tailored for use in 
''' reporting and document retrieval systems, ensuring that all relevant document attributes are encapsulated 
''' for further processing or display.
''' 
''' Actions:
''' - Holds document identification and timing information such as document number, dates, and validation details.
''' - Stores key document attributes like description, parties involved, and notes.
''' - Contains financial and address information, such as consideration amounts, return addresses, and mortgage 
'''   amounts.
''' - Utilizes automatically generated properties for efficient data handling and clarity.
''' </summary>
''' <remarks>
''' Properties:
'''   - DocumentId (Integer): Unique identifier for the document.
'''   - DocumentNumber (String): The human-readable identifier of the document.
'''   - DocumentDate (Nullable(Of DateTime)): The date associated with the document.
'''   - RecordDate (Nullable(Of DateTime)): The date the document is recorded.
'''   - ReturnDate (Nullable(Of DateTime)): The date from which the document is to be returned.
'''   - ValidatedDate (Nullable(Of DateTime)): The date the document was validated.
'''   - ExpirationDate (Nullable(Of DateTime)): The date when the document expires.
'''   - UCCDescription (String): A description of the document in a Uniform Commercial Code context.
'''   - ReceivedFrom (String): The source from which the document was received.
'''   - ReleasedBy (String): The entity by which the document was released.
'''   - InstrumentName (String): The name of the document or instrument.
'''   - Book (String): The book number or identifier.
'''   - VolCert (String): Volume or certificate number.
'''   - Page (String): The page number within a book or volume.
'''   - InstrumentParty1 (String): The name of the first party involved in the document.
'''   - InstrumentParty2 (String): The name of the second party involved in the document.
'''   - ReturnTo (String): The name of the person or entity to which the document is returned.
'''   - ReturnToAddress1 (String): The primary address line for the return addressee.
'''   - ReturnToAddress2 (String): The secondary address line for the return addressee, if applicable.
'''   - ReturnCity (String): The city for the return address.
'''   - ReturnState (String): The state for the return address.
'''   - ReturnZip (String): The zip code for the return address.
'''   - Consideration (String): The value or price paid or promised in exchange for the document.
'''   - MortgageAmount (String): The amount of the mortgage associated with the document.
'''   - FileNumber (String): A reference to the file number for the document in an internal system.
'''   - Notes (String): Additional notes or comments about the document.
'''   - ConsiderationMortgage (String): A description of the consideration or terms for the mortgage.
'''
''' Summary:
''' DocumentReportDocumentResult provides a comprehensive data structure for managing and reporting detailed 
''' information about a document. It includes attributes related to the document's identification, involved 
''' parties, return addressing, financial amounts, and other critical data needed for reporting and retrieval 
''' purposes.
''' </remarks>
Public Class DocumentReportDocumentResult
    Implements IProtectedDocument
    Implements IProtectedDocumentInstrument
    ''' <summary>
    ''' Not nullable, so a record whose id was never set reads 0 rather than Nothing.
    ''' </summary>
    Public Property DocumentId As Integer
    Public Property DocumentNumber As String
    ''' <summary>
    ''' Nothing marks an absent date. Check HasValue before reading Value, which throws
    ''' InvalidOperationException when the date is Nothing.
    ''' </summary>
    Public Property DocumentDate As Date?
    Public Property RecordDate As Date?
    Public Property ReturnDate As Date?
    Public Property ValidatedDate As Date?
    Public Property ExpirationDate As Date?
    Public Property UCCDescription As String
    Public Property ReceivedFrom As String
    Public Property ReleasedBy As String
    Public Property InstrumentName As String
    ''' <summary>
    ''' Book, VolCert and Page satisfy IProtectedDocumentInstrument. Renaming or retyping them
    ''' breaks that interface. Code holding the record through it sees only these three.
    ''' </summary>
    Public Property Book As String Implements Interfaces.IProtectedDocumentInstrument.Book
    Public Property VolCert As String Implements Interfaces.IProtectedDocumentInstrument.VolCert
    Public Property Page As String Implements Interfaces.IProtectedDocumentInstrument.Page
    Public Property InstrumentParty1 As String
    Public Property InstrumentParty2 As String
    Public Property ReturnTo As String
    Public Property ReturnToAddress1 As String
    Public Property ReturnToAddress2 As String
    ''' <summary>
    ''' ReturnCity, ReturnState, ReturnZip, Consideration, MortgageAmount, FileNumber and
    ''' ConsiderationMortgage implement IProtectedDocument. ReturnTo, ReturnToAddress1,
    ''' ReturnToAddress2 and Notes are not part of it, so they cannot be reached through that
    ''' interface.
    ''' </summary>
    Public Property ReturnCity As String Implements Interfaces.IProtectedDocument.ReturnCity
    Public Property ReturnState As String Implements Interfaces.IProtectedDocument.ReturnState
    Public Property ReturnZip As String Implements Interfaces.IProtectedDocument.ReturnZip
    ''' <summary>
    ''' Amounts are strings, so no numeric format or range is enforced here. Both "1,000.00" and an
    ''' empty string are kept exactly as given.
    ''' </summary>
    Public Property Consideration As String Implements Interfaces.IProtectedDocument.Consideration
    Public Property MortgageAmount As String Implements Interfaces.IProtectedDocument.MortgageAmount
    Public Property FileNumber As String Implements Interfaces.IProtectedDocument.FileNumber
    Public Property Notes As String
    ''' <summary>
    ''' Nothing here derives this from Consideration or MortgageAmount. It is set independently, so
    ''' the three values can disagree.
    ''' </summary>
    Public Property ConsiderationMortgage As String Implements Interfaces.IProtectedDocument.ConsiderationMortgage
End Class
End Namespace
