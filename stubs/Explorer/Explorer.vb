' Stands in for Windows Explorer (explorer.exe): the program starts "explorer.exe <folder>" to show
' the folder it has just written its result files to. Here the folder is opened with the desktop's
' file manager (xdg-open) when a desktop is running, and otherwise its path is written out.
Imports System.IO

Module Explorer

    Function Main(args As String()) As Integer
        Dim folder As String = String.Join(" ", args).Trim(""""c)
        If folder.Length = 0 OrElse Not Directory.Exists(folder) Then
            Console.Error.WriteLine("explorer: no such folder: " & folder)
            Return 1
        End If
        If Not String.IsNullOrEmpty(Environment.GetEnvironmentVariable("DISPLAY")) Then
            Try
                Process.Start(New ProcessStartInfo("xdg-open", """" & folder & """") With {.UseShellExecute = False})
                Return 0
            Catch ex As ComponentModel.Win32Exception
                ' No file manager on this desktop: the folder is named below.
            End Try
        End If
        Console.WriteLine(folder)
        Return 0
    End Function

End Module
