' Moves the two default receipt label options into label definitions saved through
' LabelController, storing each file name relative to the label resource folder, then removes the
' old options. Exceptions are not caught here, so they leave Update instead of making it return
' false.
Namespace BrateNo.AppUpdates.Versions
    Public Class UpdateV2
        Inherits AppUpdateBase
        Sub New()
            Version = 2
        End Sub
        Public Overrides Function Update() As Boolean
            Dim optProv As New DataAccess.OptionsProvider
            Dim defaultLabel As String = optProv.GetValueFromOptions("default_receipt_doc_label")
            Dim defaultLabel2 As String = optProv.GetValueFromOptions("default_receipt_doc_label2")

            Dim defLabelsPath = String.Format("{0}\", modMain.LabelResourcePath)

            Dim labels As New List(Of LabelContract)

            If Not String.IsNullOrEmpty(defaultLabel) Then
                ' For example, with a label folder of C:\Res\Labels, a stored
                ' C:\Res\Labels\ship.lbl becomes ship.lbl; a value outside that folder is kept
                ' whole.
                defaultLabel = defaultLabel.Replace(defLabelsPath, String.Empty)
                Dim label1 As New LabelContract(modMain.LabelResourcePath) With {.FileName = defaultLabel, .Name = "Primary Label", .PrinterType = LabelPrinterType.Primary}
                labels.Add(label1)
            End If

            If Not String.IsNullOrEmpty(defaultLabel2) Then
                defaultLabel2 = defaultLabel2.Replace(defLabelsPath, String.Empty)
                Dim label2 As New LabelContract(modMain.LabelResourcePath) With {.FileName = defaultLabel2, .Name = "Secondary Label", .PrinterType = LabelPrinterType.Secondary}
                labels.Add(label2)
            End If

            ' Saving before the deletes below keeps the old option values if saving throws.
            LabelController.SaveDefinitions(labels)

            'delete the old options
            optProv.DeleteOptionRow("default_receipt_doc_label")
            optProv.DeleteOptionRow("default_receipt_doc_label2")
            Return True
        End Function
    End Class
End Namespace
