' The host's part of 007's import: the program hands the importer its database, its user and the
' folder an export wrote (each document's XML file with its page images), runs it and shows what
' came in.
Module Program

    Sub Main(ByVal args As String())
        ' The program's database as the program names it (modMain.DBConStr); user 1 is its administrator.
        Dim importer As New BrateNo.Import.Importer("Provider=SQLOLEDB;Data Source=(local);Initial Catalog=BrateNo;Integrated Security=SSPI", args(0)) With {.UserID = 1}
        importer.Import()
        For Each row As DataRow In importer.dtImported.Rows
            Console.WriteLine("imported {0} {1} {2}", row("DocNumber"), row("Instrument"), row("RecordDateTime"))
        Next
        For Each row As DataRow In importer.dtDocsSkipped.Rows
            Console.WriteLine("skipped {0} {1}", row("DocNumber"), row("Comment"))
        Next
    End Sub

End Module
