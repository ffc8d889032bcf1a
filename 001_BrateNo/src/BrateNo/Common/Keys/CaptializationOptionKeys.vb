' Holds one key per form or screen, each naming an uppercase option. Every text starts with
' uppercase_ and is followed by a short form name, so the text and the member name differ. For
' example, the marriage license form is uppercase_ml and the eRecording forms are uppercase_erec.
Namespace BrateNo.Common.Keys
Public Module CaptializationOptionKeys
    Public Const UppercaseDocumentsForm = "uppercase_documents"
    Public Const UppercaseReceiptsForm = "uppercase_receipts"
    Public Const UppercaseMarriageLicenseForm = "uppercase_ml"
    Public Const UppercaseTitlesForm = "uppercase_titles"
    Public Const UppercaseTorrensForm = "uppercase_torrens"
    Public Const UppercaseERecordingForms = "uppercase_erec"
    Public Const UppercaseERequestForms = "uppercase_erequests"
    Public Const UppercaseInstrumentTypesManagement = "uppercase_instrumenttype"
    Public Const UppercaseCustomerManagement = "uppercase_customers"
    Public Const UppercaseCitySubdivisionMaintenance = "uppercase_citysubdivision"
    Public Const UppercasePartyLookupMaintenance = "uppercase_partylookup"
End Module
End Namespace
