' Names four option keys: a username and password pair for the global service, and an access key
' pair for AWS Parameter Store, all in lowercase text.
Namespace BrateNo.Common.Keys
Public Module GlobalServiceOptionKeys
    Public Const GLOBAL_USERNAME = "global_service_username"
    Public Const GLOBAL_PASSWORD = "global_service_password"
    Public Const AWS_PARAMETER_STORE_ACCESS_KEY = "aws_ps_access_key"
    Public Const AWS_PARAMETER_STORE_SECRET_ACCESS_KEY = "aws_ps_secret_access_key"
End Module
End Namespace
