' Reduces stored label paths to bare file names: the default document and return label options,
' each user-defined label definition, and the primary and secondary label locations of each
' instrument that has label definitions. Each set is written back through its own provider or
' controller, and the function reports true whenever nothing throws.
Namespace BrateNo.AppUpdates.Versions
    Public Class UpdateV3
        Inherits AppUpdateBase
        Sub New()
            Version = 3
        End Sub
        Public Overrides Function Update() As Boolean

            Dim optProv As New DataAccess.OptionsProvider
            Dim defaultLabel As String = optProv.GetValueFromOptions("default_doc_label")

            If Not String.IsNullOrEmpty(defaultLabel) Then
                ' LastIndexOf returns -1 when there is no backslash, so Substring(0) keeps the
                ' value unchanged; Labels\Deeds\grant.lbl becomes grant.lbl.
                defaultLabel = defaultLabel.Substring(defaultLabel.LastIndexOf("\") + 1)
                optProv.ChangeOptionsValue(defaultLabel, "default_doc_label")
            End If

            Dim defaultReturnLabel As String = optProv.GetValueFromOptions("default_return_Label")
            If Not String.IsNullOrEmpty(defaultReturnLabel) Then
                defaultReturnLabel = defaultReturnLabel.Substring(defaultReturnLabel.LastIndexOf("\") + 1)
                optProv.ChangeOptionsValue(defaultReturnLabel, "default_return_Label")
            End If


            Dim userLabels = LabelController.GetUserDefinedLabelDefinitions

            For Each label As LabelContract In userLabels
                Dim fileName = label.FileName
                fileName = fileName.Replace("Labels\", String.Empty)

                'only keep the actual file name and get rid of the path children
                While fileName.Contains("\")
                    ' After the first cut no backslash remains, so the loop ends; sub\a.lbl
                    ' becomes a.lbl.
                    fileName = fileName.Substring(fileName.LastIndexOf("\") + 1)
                End While

                label.FileName = fileName
            Next

            LabelController.SaveDefinitions(userLabels)

            'see if there are entries in the Instruments table for these defined labels
            Dim instProv As New DataAccess.InstrumentsProvider

            Dim allInstrumentsWithLabels = instProv.GetAllInstrumentsWithLabelDefinitions

            ' Both locations are cut the same way as the options above, and all instruments are
            ' then saved in a single call.
            For Each inst As DataAccess.InstrumentData In allInstrumentsWithLabels
                Dim primaryLabel = inst.DocLabelPrimaryLocation
                inst.DocLabelPrimaryLocation = primaryLabel.Substring(primaryLabel.LastIndexOf("\") + 1)
                Dim secondaryLabel = inst.DocLabelSecondaryLocation
                inst.DocLabelSecondaryLocation = secondaryLabel.Substring(secondaryLabel.LastIndexOf("\") + 1)
            Next

            instProv.SaveInstruments(allInstrumentsWithLabels)
            Return True
        End Function
    End Class
End Namespace
