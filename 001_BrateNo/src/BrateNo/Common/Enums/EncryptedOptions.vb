' Option identifiers numbered implicitly from TitlesFTPPassword at 1 to mydec_password at 12.
' Inserting or reordering members renumbers every later one.
Namespace BrateNo.Common.Enums
    Public Enum EncryptedOptions
        TitlesFTPPassword = 1
        license_export_password
        titles_vintelligence_password
        pp_email_pass
        email_pass
        ea_service_password
        eRecording_WR_SecretKey
        titles_taxwiseservice_password
        entra_application_id
        entra_object_id
        entra_access_token
        mydec_password
    End Enum
End Namespace
