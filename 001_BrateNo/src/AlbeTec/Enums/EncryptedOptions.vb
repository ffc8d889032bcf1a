Namespace AlbeTec.Enums
    ''' <summary>
    ''' Values run 1 to 7 by position; adding one anywhere but the end renumbers those after it.
    ''' </summary>
    Public Enum EncryptedOptions
        TitlesFTPPassword = 1
        license_export_password                                     'Marriage License Export
        titles_vintelligence_password                               'DocTitles Vintelligence FTP
        pp_email_pass                                               'Photo Profile
        email_pass                                                  ' Email Password
        ea_service_password                                         ' Enterprise Assessor Service Password
        eRecording_WR_SecretKey
    End Enum
End Namespace
