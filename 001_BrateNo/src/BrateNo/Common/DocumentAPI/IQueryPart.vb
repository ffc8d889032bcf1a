' Lets each query part write itself into a shared XmlWriter.
Imports System.Xml

Namespace BrateNo.Common.DocumentAPI
    Friend Interface IQueryPart
        Sub Write(ByVal writer As XmlWriter)
    End Interface
End Namespace
