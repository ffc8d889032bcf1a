' The host's part of the DALDADEX export plug-in (005): the program hands the plug-in its database
' and opens the plug-in's export window, which exports to the folder chosen there.
Module Program

    Sub Main()
        ' The program's database as the program names it to the plug-ins (modMain.DBConStr).
        Dim exporter As New BrateNo.Utilities.Exporter("Provider=SQLOLEDB;Data Source=(local);Initial Catalog=BrateNo;Integrated Security=SSPI")
        exporter.ShowExport()
    End Sub

End Module
