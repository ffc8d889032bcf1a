Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class DataIntegrationProcessor

    ''' <summary>
    ''' Writes one results file, replacing any file of that name.
    ''' </summary>
    Private Sub _WriteAllTextToFile(text As String, filePath As String)
        File.WriteAllText(filePath, text)
    End Sub

    ''' <summary>
    ''' Lists the .tif files that could not be read as images, in path order, under the review
    ''' title and their count. Nothing is written when there are none.
    ''' </summary>
    Private Sub _WriteImagesInvalidTifFileResults(baseTitle As String,
                                                  secondaryTitle As String,
                                                  connectionText As String,
                                                  invalidImages As List(Of String),
                                                  outputFileName As String,
                                                  Optional docsWithInvalidImagesCount As Integer = 0)
        If _wizardData IsNot Nothing AndAlso invalidImages IsNot Nothing Then
            If invalidImages.Any() Then
                Dim outputFilePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)

                Dim sb As New StringBuilder
                Dim reviewData As String = Regex.Replace(GetFormattedReviewText(baseTitle,
                                                                                secondaryTitle,
                                                                                connectionText,
                                                                                True), "<.*?>", String.Empty)
                sb.AppendLine(reviewData)

                If docsWithInvalidImagesCount > 0 Then
                    sb.AppendLine(String.Format("Total # of documents with .tif files that are invalid: {0}",
                                                    docsWithInvalidImagesCount.ToString("N0")))
                End If

                sb.AppendLine(String.Format("Total # of invalid .tif files: {0}",
                                            invalidImages.Count.ToString("N0")))
                sb.AppendLine()

                sb.AppendLine()

                For Each image In invalidImages.OrderBy(Function(item) item)
                    sb.AppendLine(image)
                    sb.AppendLine()
                Next

                _WriteAllTextToFile(sb.ToString(), outputFilePath)
            End If
        End If
    End Sub

End Class
