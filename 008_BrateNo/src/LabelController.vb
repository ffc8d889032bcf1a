Imports System.IO
Imports System.Data.OleDb
Imports System.Xml.Linq

Namespace BrateNo
''' <summary>
''' The office's label definitions (LabelContract): the label files of the labels folder, the
''' definitions users set up (name, file, printer, condition, batch scanning), kept as one office
''' option, and the labels a document prints: its primary instrument's own labels when the
''' instrument has labels defined, else the user definitions whose condition holds.
''' </summary>
Public Module LabelController

    ''' <summary>The office option that holds the user label definitions.</summary>
    Private Const DefinitionsOptionKey As String = "label_definitions"

    ''' <summary>
    ''' The file name of a label path, with or without its extension: "C:\Labels\deed.xml" gives
    ''' "deed.xml" or "deed".
    ''' </summary>
    Public Function GetFileNameFromPath(ByVal path As String, ByVal includeExtension As Boolean) As String
        If String.IsNullOrEmpty(path) Then Return String.Empty
        Dim fileName As String = path.Substring(path.Replace("/", "\").LastIndexOf("\") + 1)
        If Not includeExtension AndAlso fileName.Contains(".") Then fileName = fileName.Substring(0, fileName.LastIndexOf("."))
        Return fileName
    End Function

    ''' <summary>One contract for each label file in the labels folder.</summary>
    Public Function GetSelectableFileContracts() As List(Of LabelContract)
        Dim contracts As New List(Of LabelContract)
        If Not String.IsNullOrEmpty(LabelResourcePath) AndAlso Directory.Exists(LabelResourcePath) Then
            For Each file As String In Directory.GetFiles(LabelResourcePath, "*.xml")
                contracts.Add(New LabelContract(LabelResourcePath) With {.FileName = GetFileNameFromPath(file, True)})
            Next
        End If
        Return contracts
    End Function

    ''' <summary>The label definitions users have saved, in their order.</summary>
    Public Function GetUserDefinedLabelDefinitions() As List(Of LabelContract)
        Dim definitions As New List(Of LabelContract)
        Dim stored As String = AppOptions.GetOption(DefinitionsOptionKey)
        If String.IsNullOrEmpty(stored) Then Return definitions

        For Each label As XElement In XElement.Parse(stored).Elements("Label")
            Dim contract As New LabelContract(LabelResourcePath)
            contract.Name = label.@Name
            contract.FileName = label.@FileName
            contract.PrinterType = CType(Val(label.@PrinterType), LabelPrinterType)
            contract.BatchScanningLabel = String.Equals(label.@BatchScanning, "true", StringComparison.OrdinalIgnoreCase)
            If Not String.IsNullOrEmpty(label.@Condition) Then
                contract.Condition = New BooleanCondition() With {.Expression = label.@Condition}
            End If
            definitions.Add(contract)
        Next
        Return definitions
    End Function

    ''' <summary>Stores the definitions in place of those saved before.</summary>
    Public Sub SaveDefinitions(ByVal definitions As List(Of LabelContract))
        Dim labels As New XElement("Labels")
        For Each contract As LabelContract In definitions
            labels.Add(<Label Name=<%= contract.Name & "" %>
                           FileName=<%= contract.FileName & "" %>
                           PrinterType=<%= CInt(contract.PrinterType) %>
                           BatchScanning=<%= contract.BatchScanningLabel %>
                           Condition=<%= contract.ConditionalExpression & "" %>/>)
        Next
        AppOptions.SetOption(DefinitionsOptionKey, labels.ToString(SaveOptions.DisableFormatting))
    End Sub

    ''' <summary>Removes every saved definition.</summary>
    Public Sub RemoveLabelContracts()
        AppOptions.SetOption(DefinitionsOptionKey, String.Empty)
    End Sub

    ''' <summary>
    ''' For each saved definition (keyed by its position), the selectable label files with the
    ''' definition itself in place of its file, marked as the current selection.
    ''' </summary>
    Public Function GetLabelContractsWithFileSelections() As Dictionary(Of Integer, List(Of LabelContract))
        Dim selections As New Dictionary(Of Integer, List(Of LabelContract))
        Dim definitions As List(Of LabelContract) = GetUserDefinedLabelDefinitions()
        For i As Integer = 0 To definitions.Count - 1
            Dim definition As LabelContract = definitions(i)
            definition.IsCurrentlySelected = True
            Dim files As List(Of LabelContract) = GetSelectableFileContracts()
            Dim index As Integer = files.FindIndex(Function(c) String.Equals(c.FileName, definition.FileName, StringComparison.OrdinalIgnoreCase))
            If index >= 0 Then
                files(index) = definition
            Else
                files.Add(definition)
            End If
            selections.Add(i, files)
        Next
        Return selections
    End Function

    ''' <summary>
    ''' The labels printed for a document: the primary and secondary label of its primary
    ''' instrument when that instrument has labels defined, otherwise the saved definitions whose
    ''' condition holds.
    ''' </summary>
    Public Function GetForCurrentReceipt(ByVal documentId As Integer) As List(Of LabelContract)
        Dim labels As New List(Of LabelContract)
        Using cmd As New OleDbCommand("SELECT Instruments.HasLabelsDefined, Instruments.DocLabel, Instruments.DocLabel2 FROM DocInstruments " _
                                      & "INNER JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID " _
                                      & "WHERE DocInstruments.DocID = ? AND DocInstruments.IsPrimary = " & SQL_TRUE, SharedConnection)
            cmd.Parameters.AddWithValue("@DocID", documentId)
            Using rs As OleDbDataReader = cmd.ExecuteReader()
                If rs.Read() AndAlso (rs("HasLabelsDefined") & "" = SQL_TRUE Or rs("HasLabelsDefined") & "" = "True") Then
                    _AddInstrumentLabel(labels, rs("DocLabel") & "", "Primary Label", LabelPrinterType.Primary)
                    _AddInstrumentLabel(labels, rs("DocLabel2") & "", "Secondary Label", LabelPrinterType.Secondary)
                    Return labels
                End If
            End Using
        End Using

        For Each definition As LabelContract In GetUserDefinedLabelDefinitions()
            If Not definition.BatchScanningLabel AndAlso definition.Condition.Evaluate() Then labels.Add(definition)
        Next
        Return labels
    End Function

    Private Sub _AddInstrumentLabel(ByVal labels As List(Of LabelContract), ByVal fileName As String, ByVal name As String, ByVal printerType As LabelPrinterType)
        If fileName = "" Or fileName = "<no label>" Then Exit Sub
        labels.Add(New LabelContract(LabelResourcePath) With {.FileName = fileName, .Name = name, .PrinterType = printerType})
    End Sub

    ''' <summary>
    ''' The label a document prints from the label utility: its first printable label, else the
    ''' office's default document label; Nothing when there is neither.
    ''' </summary>
    Public Function GetPrintableLabelForDocument(ByVal documentId As Integer) As LabelContract
        For Each label As LabelContract In GetForCurrentReceipt(documentId)
            If label.IsPrintable Then Return label
        Next
        Dim defaultLabel As String = AppOptions.GetOption("default_doc_label")
        If String.IsNullOrEmpty(defaultLabel) Then Return Nothing
        Return New LabelContract(LabelResourcePath) With {.FileName = GetFileNameFromPath(defaultLabel, True), .PrinterType = LabelPrinterType.Primary}
    End Function

    ''' <summary>The path of the office's default return label; empty when none is set.</summary>
    Public Function GetReturnLabelPath() As String
        Dim returnLabel As String = AppOptions.GetOption("default_return_Label")
        If String.IsNullOrEmpty(returnLabel) Then Return String.Empty
        Return New LabelContract(LabelResourcePath) With {.FileName = GetFileNameFromPath(returnLabel, True)}.AbsoluteFilePath
    End Function

End Module
End Namespace
