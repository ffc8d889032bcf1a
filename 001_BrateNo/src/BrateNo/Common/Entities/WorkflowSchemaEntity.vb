' Partial data holder for one workflow schema, so other partial declarations of the same class can
' add members to it.
Namespace BrateNo.Common.Entities
    <System.CodeDom.Compiler.GeneratedCodeAttribute("EF.Reverse.POCO.Generator", "2.19.2.0")>
    Partial Public Class WorkflowSchemaEntity
        Public Property SchemaId As Integer
        Public Property SchemaName As String
        ''' <summary>
        ''' The two helper IDs are nullable and may be unset, and every Boolean flag below starts
        ''' False unless assigned.
        ''' </summary>
        Public Property HelperDepartmentID As Integer?
        Public Property HelperInstrumentID As Integer?
        Public Property HelperPrivateImage As Boolean
        Public Property HelperSameBookPageAsParent As Boolean
        Public Property HelperIndexFileNumberOnParent As Boolean
        Public Property HelperSameDocumentAsParent As Boolean
        Public Property HelperRelateToParentDocument As Boolean
        Public Property WritePackageInternalNotesToDocument As Boolean
    End Class
End Namespace
