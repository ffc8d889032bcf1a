Imports System.ComponentModel.DataAnnotations

Namespace BrateNo.Common.POCO.Results
    ''' <summary>
    '''     This class is a POCO (Plain Old CLR Object) class that represents the results of a document export.
    ''' </summary>
    Public Class ExportDocumentResults
        ''' <summary>
        '''     Gets or sets a value indicating whether the document export was successful.
        ''' </summary>
        Public Property WasSuccessful As Boolean

        ''' <summary>
        '''     Gets or sets the full path of the written XML file.
        ''' </summary>
        Public Property WrittenXMLFileFullPath As String

    End Class
End Namespace
