' Converts each .dpr receipt layout in the Receipts folder under the resource path from the
' version 1 format, by reopening it with OpenV1 and saving it back to the same file. Update
' reports false if any step throws, which stops the update run.
Imports BrateNo.AppUpdates

Namespace BrateNo.AppUpdates.Versions
    ''' <summary>Upgrades receipts to ReceiptLayoutObject Version 2</summary>
    Public Class UpdateV1
        Inherits AppUpdateBase
        Sub New()
            Version = 1
        End Sub
        Public Overrides Function Update() As Boolean
            Try
                UpgradeReceiptsToV2()
            Catch ex As Exception

                ' Returning false keeps update_version below 1, so the conversion is tried again
                ' on the next run.
                Return False
            End Try
            Return True
        End Function

        Private Sub UpgradeReceiptsToV2()
            Dim layout As New CustomLayouts.ReceiptLayout

            Dim receiptFiles As Collection = GetReceiptFiles()

            For Each _file As String In receiptFiles
                If IO.File.Exists(_file) Then
                    layout = New CustomLayouts.ReceiptLayout
                    ' A file is rewritten only when OpenV1 reports success; the others are left
                    ' untouched.
                    If layout.OpenV1(_file) Then layout.Save(_file)
                End If
            Next
        End Sub


        Public Function GetReceiptFiles() As Collection
            Dim _AllFiles As New Collection
            Dim tempfName As String
            Dim resourcePath As String
            resourcePath = AppOptions.GetOption("resource_path")
            ' A missing resource path yields an empty collection; a missing Receipts folder is
            ' created and also yields an empty collection, so the upgrade then changes nothing.
            If IO.Directory.Exists(resourcePath) Then
                If IO.Directory.Exists(resourcePath & "\Receipts") Then
                    'go through resource path
                    'add all the dpr files found in the path to the collection if they are not already there
                    Dim tempfiles() As String = IO.Directory.GetFiles(resourcePath & "\Receipts", "*.dpr")
                    For II As Integer = 0 To tempfiles.Length - 1
                        tempfName = tempfiles(II)
                        If _AllFiles.Contains(tempfName) = False Then _AllFiles.Add(tempfName)
                    Next
                Else
                    IO.Directory.CreateDirectory(resourcePath & "\Receipts")
                End If
            End If
            Return _AllFiles
        End Function
    End Class
End Namespace
