' Wraps the AWS SDK and the AWS CLI to read and write Systems Manager parameters, move objects to
' and from S3 and mirror a bucket folder to local disk. Parameter calls first obtain a Parameter
' Store key pair from the options service. They sign in with Base64-encoded credentials that are
' either passed in or read from appsettings JSON, then keep the keys and each fetched value in
' module-level fields for the life of the process. The S3 methods take keys per call, and the
' object get and put methods trade them through STS for 15-minute role credentials before touching
' the bucket. Most methods wrap their remote call in a loop that sleeps between attempts and stops
' once its failure count passes five; the presigned upload retries only on 503 responses, as often
' as the caller asks.
Imports System.Net
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Threading
Imports BrateNo.Common.Core
Imports Amazon
Imports Amazon.Runtime
Imports Amazon.S3
Imports IO = System.IO
Imports Amazon.S3.Model
Imports Amazon.S3.Transfer
Imports Amazon.SimpleSystemsManagement
Imports Amazon.SimpleSystemsManagement.Model
Imports Amazon.SecurityToken
Imports Amazon.SecurityToken.Model
Imports Microsoft.Extensions.Configuration

Namespace BrateNo.Common.Core
Public Module AWSHelper
    ''' <summary>
    ''' The Parameter Store key pair fetched from the options service, shared by every GetParameter
    ''' and PutParameter overload. Only the access key is tested for blankness. Once it holds a
    ''' value, the pair is reused for the rest of the process and is not fetched again.
    ''' </summary>
    Private _dpParameterStoreAccessKey As String
    Private _dpParameterStoreSecretKey As String
    ' Used for environments where appsettings.json is used. This supercedes _dpParameterStoreAccessKey and _dpParameterStoreSecretKey.
    Private _jasonConfiguration As IConfigurationRoot
    ''' <summary>
    ''' Parameter values keyed by name, filled after each successful SSM read and shared by both
    ''' GetParameter overloads. Values are stored already decrypted and stay until a call with
    ''' invalidateCached replaces them. A name that SSM reports as not found is never stored, so
    ''' every lookup of it goes back to SSM.
    ''' </summary>
    Private _configCache As New Dictionary(Of String, String)
    ''' <summary>
    ''' Built lazily on first use. If Build throws, the error is thrown to the caller and the next
    ''' access tries again.
    ''' </summary>
    Private ReadOnly Property JsonConfiguration As IConfigurationRoot
        Get
            ' The built configuration is kept in the field, so the JSON files are read once per
            ' process; AddJsonFile without reloadOnChange does not pick up later edits to them.
            If _jasonConfiguration Is Nothing Then
                _WriteCommonLog("Attempting to get base directory.")
                Dim dir As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
                _WriteCommonLog($"Got base directory:{dir.FullName}")
                _WriteCommonLog("Loading ConfigurationBuilder.")
                Dim builder As ConfigurationBuilder = New ConfigurationBuilder()
                _WriteCommonLog("Loaded ConfigurationBuilder.")

                'Attempt to add JSON files for AppSettings
                If System.IO.File.Exists(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "appsettings.json")) Then
                    _WriteCommonLog($"Loading appsettings.json from {System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "appsettings.json").ToString()}.")
                    builder.AddJsonFile(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "appsettings.json"))
                Else
                    ' The Parent checks stop the three-level walk from failing on a shallow base
                    ' directory such as a drive root. If any level is missing, the fallback is
                    ' skipped and the file is simply left out of the builder.
                    If dir.Parent IsNot Nothing AndAlso dir.Parent.Parent IsNot Nothing AndAlso dir.Parent.Parent.Parent IsNot Nothing AndAlso System.IO.File.Exists(System.IO.Path.Combine(dir.Parent.Parent.Parent.FullName, "appsettings.json")) Then
                        _WriteCommonLog($"Loading appsettings.json from {System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "appsettings.json").ToString()}.")
                        builder.AddJsonFile(System.IO.Path.Combine(dir.Parent.Parent.Parent.FullName, "appsettings.json"))
                    End If
                End If
                ' Sources added later win on duplicate keys, so a value in
                ' appsettings.development.json overrides the same key in appsettings.json. If
                ' neither file is found, Build still succeeds with no sources and every
                ' GetSection(...).Value read returns Nothing.
                If System.IO.File.Exists(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "appsettings.development.json")) Then
                    builder.AddJsonFile(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "appsettings.development.json"))
                Else
                    If dir.Parent IsNot Nothing AndAlso dir.Parent.Parent IsNot Nothing AndAlso dir.Parent.Parent.Parent IsNot Nothing AndAlso System.IO.File.Exists(System.IO.Path.Combine(dir.Parent.Parent.Parent.FullName, "appsettings.development.json")) Then
                        builder.AddJsonFile(System.IO.Path.Combine(dir.Parent.Parent.Parent.FullName, "appsettings.development.json"))
                    End If
                End If

                'Build the configuration
                Try
                    ' A malformed JSON file makes Build throw here. The error is logged and
                    ' rethrown, and the field stays Nothing, so the next access repeats the whole
                    ' probe.
                    _jasonConfiguration = builder.Build()
                Catch ex As Exception
                    _WriteCommonLog($"Error loading json configuration: {ex.ToString()}")
                    Throw
                End Try
            End If
            Return _jasonConfiguration
        End Get
    End Property
    Private Sub _WriteCommonLog(messageText As String)
    End Sub
    ''' <summary>
    ''' Put object to S3 via URL.
    ''' </summary>
    ''' <param name="args"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PostFileToS3UsingPresignedURL(args As BrateNo.Common.Arguments.AWSPostFileToS3Args) As HttpResponseMessage
        ' Sends the file at args.PathToFile as the body of a PUT to args.UploadURL and blocks on
        ' each send with .Result, so the calling thread waits for the whole upload. The client,
        ' file stream and request are disposed on exit, while the returned response is left to the
        ' caller.
        Using httpClient As HttpClient = New HttpClient()
        Dim requestMessage As HttpRequestMessage = New HttpRequestMessage(HttpMethod.Put, args.UploadURL)
        Using fileStream As IO.FileStream = New IO.FileStream(args.PathToFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Dim responseMessage As HttpResponseMessage
            Using request As HttpRequestMessage = requestMessage
                requestMessage.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
                requestMessage.Headers.TryAddWithoutValidation("Content-Type", args.ContentType)
                ' StreamContent reads fileStream from its current position, and a sent body is
                ' consumed. For that reason each retry below opens its own FileStream rather than
                ' reusing this one.
                Dim contentStream As StreamContent = New StreamContent(fileStream)
                contentStream.Headers.TryAddWithoutValidation("Content-Type", args.ContentType)
                requestMessage.Content = contentStream
                Dim httpResponseMessageTask As Threading.Tasks.Task(Of HttpResponseMessage) = httpClient.SendAsync(requestMessage)
                responseMessage = httpResponseMessageTask.Result

                ' Only a 503 with a positive TimesToRetryOnFail enters the retry path; any other
                ' status, failures included, is returned as it is. Example: TimesToRetryOnFail = 3
                ' and the service keeps answering 503. The code waits 1 s, then makes three
                ' retries, each followed by a wait of 2, 4 and 8 s, so there are four sends and 15
                ' s of sleeping, and the final 503 response is returned.
                If responseMessage.StatusCode = HttpStatusCode.ServiceUnavailable AndAlso args.TimesToRetryOnFail > 0 Then
                    Dim retryCount As Integer = 0
                    Dim sleepTime As Integer = 1000
                    Threading.Thread.Sleep(sleepTime)
                    sleepTime = sleepTime * 2
                    Do While responseMessage.StatusCode = HttpStatusCode.ServiceUnavailable AndAlso retryCount < args.TimesToRetryOnFail
                        Using requestMessage2 As HttpRequestMessage = New HttpRequestMessage(HttpMethod.Put, args.UploadURL)
                            requestMessage2.Headers.Accept.Add(New MediaTypeWithQualityHeaderValue("*/*"))
                            requestMessage2.Headers.TryAddWithoutValidation("Content-Type", args.ContentType)
                            Dim contentStream2 As StreamContent = New StreamContent(New IO.FileStream(args.PathToFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read))
                            contentStream2.Headers.TryAddWithoutValidation("Content-Type", args.ContentType)
                            requestMessage2.Content = contentStream2
                            ' The previous response is disposed before it is replaced, so only the
                            ' last response leaves the method undisposed.
                            responseMessage.Dispose()
                            httpResponseMessageTask = httpClient.SendAsync(requestMessage2)
                            responseMessage = httpResponseMessageTask.Result
                            If responseMessage.StatusCode = HttpStatusCode.ServiceUnavailable Then
                                Threading.Thread.Sleep(sleepTime)
                                sleepTime = sleepTime * 2
                            End If
                        End Using
                        ' The count rises after every retry whatever the outcome, but the loop
                        ' also ends as soon as a status other than 503 arrives.
                        retryCount += 1
                    Loop
                End If
            End Using
            Return responseMessage
        End Using
        End Using
    End Function
    ''' <summary>
    ''' Returns the decrypted value of an SSM parameter in us-east-1, taken from _configCache unless
    ''' invalidateCached is set or the name is not cached yet. The user and password passed in are
    ''' used only while the key fields are blank; after that they are ignored.
    ''' </summary>
    Public Function GetParameter(parameterName As String, globalServiceUser As String, globalServicePwd As String, Optional invalidateCached As Boolean = False) As String
        _WriteCommonLog("Entered GetParameter")
        Dim valueString As String = String.Empty

        _WriteCommonLog("Checking ParameterStore Access Keys")
        ' The parameter-store keys are fetched once per process and kept in module fields. If the
        ' options call fails, the exception is rethrown and the keys stay blank, so the next call
        ' tries again.
        If String.IsNullOrWhiteSpace(_dpParameterStoreAccessKey) Then
            _WriteCommonLog("Setting ParameterStore Access Keys")
            Dim dpGlobalClient As BrateNo.Common.DPGlobalService.OptionsServiceClient = New BrateNo.Common.DPGlobalService.OptionsServiceClient()
            Try
                'Provide Username and Password for DPGlobalService. They are inputted to BrateNo.Common and in the clear as parameters via method.
                globalServiceUser = globalServiceUser.Replace(System.Convert.ToChar(0), "")
                globalServicePwd = globalServicePwd.Replace(System.Convert.ToChar(0), "")
                Dim userBytes As Byte() = System.Convert.FromBase64String(globalServiceUser)
                Dim pwdBytes As Byte() = System.Convert.FromBase64String(globalServicePwd)
                globalServiceUser = Text.Encoding.UTF8.GetString(userBytes)
                globalServicePwd = Text.Encoding.UTF8.GetString(pwdBytes)
                dpGlobalClient.ClientCredentials.UserName.UserName = globalServiceUser
                dpGlobalClient.ClientCredentials.UserName.Password = globalServicePwd
                _dpParameterStoreAccessKey = dpGlobalClient.GetOption("aws_ps_access_key")
                _dpParameterStoreSecretKey = dpGlobalClient.GetOption("aws_ps_secret_access_key")
                _WriteCommonLog("Done Setting ParameterStore Access Keys")
                dpGlobalClient.Close()
            Catch ex As Exception
                ' Abort tears the channel down without the closing handshake that Close performs,
                ' which can itself throw on a faulted channel.
                dpGlobalClient.Abort()
                Throw
            End Try
        Else
            _WriteCommonLog("ParameterStore Access Keys already set")
        End If

        _WriteCommonLog("Checking cache")
        ' invalidateCached forces a fresh SSM read even when a cached value exists, and the result
        ' then replaces the cached entry.
        If invalidateCached OrElse Not _configCache.ContainsKey(parameterName) Then
            '' metadata and options for when you rate limit the repeated requests
            Dim ssmConfig As AmazonSimpleSystemsManagementConfig = New AmazonSimpleSystemsManagementConfig()
            ' Each HTTP attempt times out after 5 s, and the SDK adds up to 3 retries in Standard
            ' mode inside every GetParameter call.
            ssmConfig.Timeout = TimeSpan.FromSeconds(5)
            ssmConfig.ReadWriteTimeout = TimeSpan.FromSeconds(5)
            ssmConfig.RetryMode = RequestRetryMode.Standard
            ssmConfig.MaxErrorRetry = 3
            ssmConfig.RegionEndpoint = RegionEndpoint.USEast1

            ' A new client is built for each cache miss from the module-level keys. The SDK's own
            ' retries run inside each GetParameter call, before the loop below counts a failure.
            Dim ssmClient = New AmazonSimpleSystemsManagementClient(_dpParameterStoreAccessKey, _dpParameterStoreSecretKey, ssmConfig)
            Dim request = New GetParameterRequest
            Dim retryCount As Integer = 0, sleepDuration As Integer = 1, gotData As Boolean
            request.Name = parameterName
            request.WithDecryption = True
            ' Each non-OK response or exception other than not-found sleeps, raises retryCount and
            ' multiplies the sleep by the new count. Across six failures this gives waits of 1, 1,
            ' 2, 6, 24 and 120 seconds. On the sixth exception the sleep still happens before the
            ' rethrow, while six non-OK responses end the loop and return String.Empty.
            Do
                Try
                    Dim response As GetParameterResponse = ssmClient.GetParameter(request)
                    If response.HttpStatusCode = HttpStatusCode.OK Then
                        valueString = response.Parameter.Value
                        gotData = True
                        ' Removing before adding lets a refresh overwrite the entry;
                        ' Dictionary.Add would throw on a key that is already present.
                        If _configCache.ContainsKey(parameterName) Then
                            _configCache.Remove(parameterName)
                        End If
                        _configCache.Add(parameterName, valueString)
                    Else
                        Thread.Sleep(TimeSpan.FromSeconds(sleepDuration))
                        retryCount += 1
                        sleepDuration *= retryCount
                    End If
                Catch ex As ParameterNotFoundException
                    ' Setting the count past 5 ends the loop at once, without sleeping. The method
                    ' returns String.Empty and caches nothing, so callers cannot tell a missing
                    ' parameter from one whose value is empty.
                    retryCount = 6
                Catch ex As Exception
                    Thread.Sleep(TimeSpan.FromSeconds(sleepDuration))
                    retryCount += 1
                    sleepDuration *= retryCount
                    If retryCount > 5 Then
                        Throw
                    End If
                End Try
            Loop While retryCount <= 5 AndAlso Not gotData
        Else
            ' A cache hit makes no SSM call, though the key check above has still run.
            valueString = _configCache.Item(parameterName)
        End If

        Return valueString
    End Function
    ''' <summary>
    ''' Same lookup as the overload above, but the options-service credentials come from
    ''' ServiceCredentials:DPGlobalService in the JSON configuration. JsonConfiguration is read on
    ''' every call, even when the keys are already set, so a failure to build the configuration
    ''' throws here on each call.
    ''' </summary>
    Public Function GetParameter(parameterName As String, Optional invalidateCached As Boolean = False) As String
        _WriteCommonLog("Entered GetParameter")
        Dim globalServiceUser As String = JsonConfiguration.GetSection("ServiceCredentials:DPGlobalService:Username").Value
        Dim globalServicePwd As String = JsonConfiguration.GetSection("ServiceCredentials:DPGlobalService:Password").Value
        Dim valueString As String = String.Empty

        _WriteCommonLog("Checking ParameterStore Access Keys")
        If String.IsNullOrWhiteSpace(_dpParameterStoreAccessKey) Then
            _WriteCommonLog("Setting ParameterStore Access Keys")
            Dim dpGlobalClient As BrateNo.Common.DPGlobalService.OptionsServiceClient = New BrateNo.Common.DPGlobalService.OptionsServiceClient()
            Try
                'Provide Username and Password for DPGlobalService.
                globalServiceUser = globalServiceUser.Replace(System.Convert.ToChar(0), "")
                globalServicePwd = globalServicePwd.Replace(System.Convert.ToChar(0), "")
                Dim userBytes As Byte() = System.Convert.FromBase64String(globalServiceUser)
                Dim pwdBytes As Byte() = System.Convert.FromBase64String(globalServicePwd)
                globalServiceUser = Text.Encoding.UTF8.GetString(userBytes)
                globalServicePwd = Text.Encoding.UTF8.GetString(pwdBytes)
                dpGlobalClient.ClientCredentials.UserName.UserName = globalServiceUser
                dpGlobalClient.ClientCredentials.UserName.Password = globalServicePwd
                _dpParameterStoreAccessKey = dpGlobalClient.GetOption("aws_ps_access_key")
                _dpParameterStoreSecretKey = dpGlobalClient.GetOption("aws_ps_secret_access_key")
                _WriteCommonLog("Done Setting ParameterStore Access Keys")
                dpGlobalClient.Close()
            Catch ex As Exception
                _WriteCommonLog($"Exception calling DPGlobalService: {ex.ToString()}")
                dpGlobalClient.Abort()
                Throw
            End Try
        Else
            _WriteCommonLog("ParameterStore Access Keys already set")
        End If

        _WriteCommonLog("Checking cache")
        ' In this overload invalidateCached forces a refetch only when both stored keys are
        ' non-blank. A name that is not yet cached is fetched in every case.
        If (Not (String.IsNullOrWhiteSpace(_dpParameterStoreAccessKey) OrElse String.IsNullOrWhiteSpace(_dpParameterStoreSecretKey)) AndAlso invalidateCached) OrElse Not _configCache.ContainsKey(parameterName) Then
            '' metadata and options for when you rate limit the repeated requests
            Dim ssmConfig As AmazonSimpleSystemsManagementConfig = New AmazonSimpleSystemsManagementConfig()
            ssmConfig.Timeout = TimeSpan.FromSeconds(5)
            ssmConfig.ReadWriteTimeout = TimeSpan.FromSeconds(5)
            ssmConfig.RetryMode = RequestRetryMode.Standard
            ssmConfig.MaxErrorRetry = 3
            ssmConfig.RegionEndpoint = RegionEndpoint.USEast1

            Dim ssmClient = New AmazonSimpleSystemsManagementClient(_dpParameterStoreAccessKey, _dpParameterStoreSecretKey, ssmConfig)
            Dim request = New GetParameterRequest
            Dim retryCount As Integer = 0, sleepDuration As Integer = 1, gotData As Boolean
            request.Name = parameterName
            request.WithDecryption = True
            ' Retry schedule, not-found handling and rethrow on the sixth exception match the
            ' first overload.
            Do
                Try
                    Dim response As GetParameterResponse = ssmClient.GetParameter(request)
                    If response.HttpStatusCode = HttpStatusCode.OK Then
                        valueString = response.Parameter.Value
                        gotData = True
                        If _configCache.ContainsKey(parameterName) Then
                            _configCache.Remove(parameterName)
                        End If
                        _configCache.Add(parameterName, valueString)
                    Else
                        Thread.Sleep(TimeSpan.FromSeconds(sleepDuration))
                        retryCount += 1
                        sleepDuration *= retryCount
                    End If
                Catch ex As ParameterNotFoundException
                    retryCount = 6
                Catch ex As Exception
                    Thread.Sleep(TimeSpan.FromSeconds(sleepDuration))
                    retryCount += 1
                    sleepDuration *= retryCount
                    If retryCount > 5 Then
                        Throw
                    End If
                End Try
            Loop While retryCount <= 5 AndAlso Not gotData
        Else
            valueString = _configCache.Item(parameterName)
        End If

        Return valueString
    End Function
    ''' <summary>
    ''' Writes parameterValue under parameterName, with Overwrite set so an existing parameter is
    ''' replaced, in the region the caller chooses. It returns True once a response comes back OK.
    ''' Exceptions are never rethrown: after six failures, with waits of 1, 1, 2, 6, 24 and 120
    ''' seconds, it returns False. A ParameterNotFoundException returns False at once, with no wait.
    ''' </summary>
    Public Function PutParameter(parameterName As String, parameterValue As String, accessKey As String, secretAccessKey As String, endpointRegion As Amazon.RegionEndpoint) As Boolean
        Dim ssmConfig As AmazonSimpleSystemsManagementConfig = New AmazonSimpleSystemsManagementConfig()
        ssmConfig.Timeout = TimeSpan.FromSeconds(5)
        ssmConfig.ReadWriteTimeout = TimeSpan.FromSeconds(5)
        ssmConfig.RetryMode = RequestRetryMode.Standard
        ssmConfig.MaxErrorRetry = 3
        ssmConfig.RegionEndpoint = endpointRegion

        Dim ssmClient As AmazonSimpleSystemsManagementClient = New AmazonSimpleSystemsManagementClient(accessKey, secretAccessKey, ssmConfig)
        Dim request As PutParameterRequest = New PutParameterRequest
        Dim retryCount As Integer = 0, sleepDuration As Integer = 1, gotData As Boolean = False
        Dim valueString As String = String.Empty
        request.Name = parameterName
        request.Value = parameterValue
        request.Overwrite = True
        Do
            Try
                Dim response As PutParameterResponse = ssmClient.PutParameter(request)
                If response.HttpStatusCode = HttpStatusCode.OK Then
                    gotData = True
                Else
                    Thread.Sleep(TimeSpan.FromSeconds(sleepDuration))
                    retryCount += 1
                    sleepDuration *= retryCount
                End If
            Catch ex As ParameterNotFoundException
                retryCount = 6
            Catch ex As Exception
                Thread.Sleep(TimeSpan.FromSeconds(sleepDuration))
                retryCount += 1
                sleepDuration *= retryCount
            End Try
        Loop While retryCount <= 5 AndAlso Not gotData

        Return gotData
    End Function

    ''' <summary>
    ''' Fills the shared key fields from the JSON credentials the same way GetParameter does, then
    ''' delegates to the overload that takes explicit keys. A failure here aborts the client but is
    ''' not rethrown, so the delegated call runs with whatever the key fields hold, and an SSM
    ''' rejection then shows only as a False result.
    ''' </summary>
    Public Function PutParameter(parameterName As String, parameterValue As String, endpointRegion As Amazon.RegionEndpoint) As Boolean
        Dim globalServiceUser As String = JsonConfiguration.GetSection("ServiceCredentials:DPGlobalService:Username").Value
        Dim globalServicePwd As String = JsonConfiguration.GetSection("ServiceCredentials:DPGlobalService:Password").Value
        If String.IsNullOrWhiteSpace(_dpParameterStoreAccessKey) Then
            _WriteCommonLog("Setting ParameterStore Access Keys")
            Dim dpGlobalClient As BrateNo.Common.DPGlobalService.OptionsServiceClient = New BrateNo.Common.DPGlobalService.OptionsServiceClient()
            Try
                'Provide Username and Password for DPGlobalService.
                globalServiceUser = globalServiceUser.Replace(System.Convert.ToChar(0), "")
                globalServicePwd = globalServicePwd.Replace(System.Convert.ToChar(0), "")
                Dim userBytes As Byte() = System.Convert.FromBase64String(globalServiceUser)
                Dim pwdBytes As Byte() = System.Convert.FromBase64String(globalServicePwd)
                globalServiceUser = Text.Encoding.UTF8.GetString(userBytes)
                globalServicePwd = Text.Encoding.UTF8.GetString(pwdBytes)
                dpGlobalClient.ClientCredentials.UserName.UserName = globalServiceUser
                dpGlobalClient.ClientCredentials.UserName.Password = globalServicePwd
                _dpParameterStoreAccessKey = dpGlobalClient.GetOption("aws_ps_access_key")
                _dpParameterStoreSecretKey = dpGlobalClient.GetOption("aws_ps_secret_access_key")
                _WriteCommonLog("Done Setting ParameterStore Access Keys")
                dpGlobalClient.Close()
            Catch ex As Exception
                dpGlobalClient.Abort()
            End Try
        Else
            _WriteCommonLog("ParameterStore Access Keys already set")
        End If

        ' The caller's region is passed through, whereas both GetParameter overloads always read
        ' from us-east-1 with the same key pair.
        Return PutParameter(parameterName, parameterValue, _dpParameterStoreAccessKey, _dpParameterStoreSecretKey, endpointRegion)
    End Function

    ''' <summary>
    ''' Retrieve the S3 Object with the key specified in the object key, object type and bucket name.
    ''' </summary>
    ''' <param name="objectKey"></param>
    ''' <param name="fileExtension"></param>
    ''' <param name="bucketName"></param>
    ''' <param name="endpointRegion"></param>
    ''' <returns>Temp path to downloaded documaent. If invalid key is used String.Empty is returned.</returns>
    ''' <remarks></remarks>
    Public Function GetObjectFromS3(objectKey As String, fileExtension As String, bucketName As String, accessKey As String, secretAccessKey As String, endpointRegion As Amazon.RegionEndpoint) As String
        ' Downloads the object to the temp folder, then copies it onto itself to stamp checkout
        ' metadata. The method returns the temp path once an attempt has produced the file and
        ' completed the copy call, or String.Empty if none did; no exception escapes.
        Dim objectLocation As String = String.Empty
        Dim retryCount As Integer = 0
        Dim gotObject As Boolean
        Dim sleepDuration As Integer = 1

        'transfer utility client
        'copy request 
        'copy client
        'copy response
        Do
            Try
                ' Slashes become underscores so the key maps to a single file name in the temp
                ' folder. For example, key in/2020/a.pdf becomes in_2020_a.pdf directly under
                ' GetTempPath, which already ends with a separator.
                Dim tempName As String = objectKey.Replace("/", "_")
                Dim tempLocation As String = IO.Path.GetTempPath() & tempName

                ' The caller's keys are only used to assume a role, which yields credentials valid
                ' for 900 seconds; the S3 client below uses only those. The role is assumed afresh
                ' on every attempt, so a retry never reuses expired credentials.
                Using stsClient As AmazonSecurityTokenServiceClient = New AmazonSecurityTokenServiceClient(accessKey, secretAccessKey, endpointRegion)
                Dim assumeRoleReq As AssumeRoleRequest = New AssumeRoleRequest With {
                            .DurationSeconds = 900,
                            .RoleArn = "arn:aws:iam::<AWS_ACCOUNT_ID>:role/S3-ReadWrite",
                            .RoleSessionName = "PutTest"
                        }
                Dim assumeRoleRes As AssumeRoleResponse = stsClient.AssumeRole(assumeRoleReq)

                Using iamclient As IAmazonS3 = New AmazonS3Client(assumeRoleRes.Credentials, endpointRegion)
                Using transferClient As TransferUtility = New TransferUtility(iamclient)

                Dim transferRequest As TransferUtilityDownloadRequest = New TransferUtilityDownloadRequest With {.FilePath = tempLocation,
                                                                            .BucketName = bucketName,
                                                                            .Key = objectKey}

                transferClient.Download(transferRequest)

                ' Copying an object onto its own key with MetadataDirective REPLACE is the S3 way
                ' to change metadata in place. REPLACE discards the object's existing user
                ' metadata, leaving only ObjectCheckOutDate.
                Dim copyRequest As CopyObjectRequest = New CopyObjectRequest With {
                     .SourceBucket = bucketName,
                     .DestinationBucket = bucketName,
                     .SourceKey = objectKey,
                     .DestinationKey = objectKey,
                     .MetadataDirective = S3MetadataDirective.REPLACE}

                'Put the current date into metadata element ObjectCheckOutDate as a sortable date string
                copyRequest.Metadata.Add("ObjectCheckOutDate", DateAndTime.Now().ToString("s"))
                ' The "s" format writes local time with no offset, so values stamped from machines
                ' in different time zones do not sort against each other correctly.
                Dim copyResponse As CopyObjectResponse = iamclient.CopyObject(copyRequest)

                ' This point is reached only if both the download and the copy returned without
                ' throwing. A path set in an earlier attempt is kept even if later attempts fail.
                If IO.File.Exists(tempLocation) Then
                    'setting return variable
                    objectLocation = tempLocation
                End If

                If copyResponse.HttpStatusCode = HttpStatusCode.OK Then
                    'copied without error
                    gotObject = True
                End If
                End Using
                End Using
                End Using
            Catch ex As Exception
                ' Waits are 1 s, then retryCount * 2, giving 1, 2, 4, 6, 8 and 10 seconds across
                ' six failed attempts before the loop gives up.
                Thread.Sleep(TimeSpan.FromSeconds(sleepDuration))
                retryCount += 1
                sleepDuration = retryCount * 2
            End Try
        Loop While retryCount <= 5 AndAlso Not gotObject

        Return objectLocation
    End Function

    ''' <summary>
    ''' Put the specified object into S3.
    ''' </summary>
    ''' <param name="filePath">Path on local file system to file to be copied to S3.</param>
    ''' <param name="bucketName">Name of S3 bucket where file will be sent.</param>
    ''' <param name="accessKey"></param>
    ''' <param name="secretAccessKey"></param>
    ''' <param name="endpointRegion"></param>
    ''' <returns>Returns temporary source string. Ignore.</returns>
    ''' <remarks></remarks>
    Public Function PutObjectToS3(filePath As String, bucketName As String, accessKey As String, secretAccessKey As String, endpointRegion As Amazon.RegionEndpoint, destinationKey As String) As String
        ' tempLocation is never reassigned, so the method returns String.Empty in every path;
        ' success or failure shows only through side effects.
        Dim tempLocation As String = String.Empty
        Dim retryCount As Integer = 0
        Dim copySuccessful As Boolean
        Dim sleepDuration As Integer = 1
        Do
            Try
                Using stsClient As AmazonSecurityTokenServiceClient = New AmazonSecurityTokenServiceClient(accessKey, secretAccessKey, endpointRegion)
                Dim assumeRoleReq As AssumeRoleRequest = New AssumeRoleRequest With {
                            .DurationSeconds = 900,
                            .RoleArn = "arn:aws:iam::<AWS_ACCOUNT_ID>:role/S3-ReadWrite",
                            .RoleSessionName = "PutTest"
                        }
                Dim assumeRoleRes As AssumeRoleResponse = stsClient.AssumeRole(assumeRoleReq)

                Using iamclient As IAmazonS3 = New AmazonS3Client(assumeRoleRes.Credentials, endpointRegion)
                Using transferClient As TransferUtility = New TransferUtility(iamclient)

                Dim transferRequest As TransferUtilityUploadRequest = New TransferUtilityUploadRequest With {
                                                  .FilePath = filePath,
                                                  .BucketName = bucketName,
                                                  .Key = destinationKey}

                ' The local file is deleted only after Upload returns without throwing. If Delete
                ' itself throws, copySuccessful is already True, so the catch sleeps once and the
                ' loop ends without uploading again.
                transferClient.Upload(transferRequest)
                copySuccessful = True

                IO.File.Delete(filePath)
                End Using
                End Using
                End Using
            Catch ex As Exception
                ' Same 1, 2, 4, 6, 8 and 10 second schedule as GetObjectFromS3. After six failures
                ' the method returns without an exception and the local file is left in place.
                Thread.Sleep(TimeSpan.FromSeconds(sleepDuration))
                retryCount += 1
                sleepDuration = retryCount * 2
            End Try
        Loop While retryCount <= 5 AndAlso Not copySuccessful

        Return tempLocation
    End Function

    ''' <summary>
    ''' List objects in the S3 bucket and given key prefix, which represents a folder.
    ''' </summary>
    ''' <param name="prefix">S3 key prefix for listed objects. This acts as a folder for the contents of an S3 bucket. This cannot start with a slash. If the prefix ends with a slash the folder will be treated as empty in the result.</param>
    ''' <param name="bucketName">Name of S3 bucket</param>
    ''' <param name="endpointRegion">AWS Endpoint region for S3 bucket.</param>
    ''' <returns>Returns a list of S3 objects. If no objects are in the folder an empty list is returned.</returns>
    ''' <remarks></remarks>
    Public Function ListObjectsFromS3(prefix As String, bucketName As String, accessKey As String, secretAccessKey As String, endpointRegion As Amazon.RegionEndpoint) As List(Of S3Object)
        ' Uses the caller's keys directly, with no role assumption. A single ListObjectsV2 call is
        ' made and no continuation token is followed, so only the first page of keys is returned,
        ' at most 1000 by the service default.
        Dim results As New List(Of S3Object)
        Dim retryCount As Integer = 0
        Dim gotFiles As Boolean
        Dim sleepDuration As Integer = 1
        Do
            Try
                Dim s3Client As IAmazonS3 = New AmazonS3Client(accessKey, secretAccessKey, endpointRegion)
                Dim listRequest As ListObjectsV2Request = New ListObjectsV2Request With {.BucketName = bucketName, .Prefix = prefix}
                Dim response As ListObjectsV2Response = s3Client.ListObjectsV2(listRequest)

                If response IsNot Nothing Then
                    ' The list is replaced by the response's own collection rather than appended
                    ' to, so a retried attempt never doubles the results.
                    results = response.S3Objects
                End If

                If response.HttpStatusCode = HttpStatusCode.OK Then
                    gotFiles = True
                End If
            Catch ex As Exception
                Thread.Sleep(TimeSpan.FromSeconds(sleepDuration))
                retryCount += 1
                sleepDuration = retryCount * 2
            End Try
        Loop While retryCount <= 5 AndAlso Not gotFiles

        Return results
    End Function

    Public Function GetS3BucketSubfolders(prefix As String, bucketName As String, accessKey As String, secretAccessKey As String, endpointRegion As Amazon.RegionEndpoint) As List(Of String)
        ' Returns the names of the immediate subfolders under prefix, taken from the first path
        ' segment of each key after the prefix is removed. Attempts are retried on exceptions with
        ' the 1, 2, 4, 6, 8 and 10 second schedule, and whatever list the last attempt assigned is
        ' returned.
        Dim results As New List(Of String)
        Dim retryCount As Integer = 0
        Dim gotData As Boolean
        Dim sleepDuration As Integer = 1
        Do
            Try
                Dim s3Client As IAmazonS3 = New AmazonS3Client(accessKey, secretAccessKey, endpointRegion)
                Dim listRequest As ListObjectsV2Request = New ListObjectsV2Request With {.BucketName = bucketName, .Prefix = prefix, .MaxKeys = 1000}
                Dim response As ListObjectsV2Response = New ListObjectsV2Response
                Dim tempStringList As New List(Of String)
                response = New AmazonS3Client(accessKey, secretAccessKey, endpointRegion).ListObjectsV2(listRequest)
                If response.HttpStatusCode = HttpStatusCode.OK Then
                    gotData = True
                    ' Example with prefix docs/: key docs/2020/a.pdf becomes 2020/a.pdf, splits
                    ' into two parts and adds 2020. Key docs/readme.txt becomes readme.txt, a
                    ' single part, and is skipped as a file at this level. Key docs/sub/ splits
                    ' into sub and an empty string, so it counts as folder sub.
                    Dim responseList As List(Of String) = response.S3Objects.Select(Function(o) o.Key.Replace(prefix, String.Empty)).ToList()
                    For Each item As String In responseList
                        Dim tempList As List(Of String) = item.Split("/"c).ToList()
                        If tempList.Count > 1 Then
                            Dim tempItem As String = tempList.Item(0)
                            If Not tempStringList.Contains(tempItem) Then
                                tempStringList.Add(tempItem)
                            End If
                        End If
                    Next

                    ' The token is stored on the same request so the paging loop below resumes
                    ' where this page ended.
                    Dim nextMarker As String = response.NextContinuationToken
                    listRequest.ContinuationToken = nextMarker
                End If
                If gotData Then
                    ' Each further page goes through a new client. A page that is not OK clears
                    ' gotData and leaves paging, so the outer loop runs the whole listing again.
                    ' listRequest and tempStringList are declared inside the Try, so that rerun
                    ' starts from the first page with an empty list.
                    Do While response.IsTruncated
                        response = New AmazonS3Client(accessKey, secretAccessKey, endpointRegion).ListObjectsV2(listRequest)
                        If response IsNot Nothing Then
                            If response.HttpStatusCode <> HttpStatusCode.OK Then
                                'Received something other than OK, no data is returned
                                gotData = False
                                Exit Do
                            End If
                            Dim responseList As List(Of String) = response.S3Objects.Select(Function(o) o.Key.Replace(prefix, String.Empty)).ToList()
                            For Each item As String In responseList
                                Dim tempList As List(Of String) = item.Split("/"c).ToList()
                                If tempList.Count > 1 Then
                                    Dim tempItem As String = tempList.Item(0)
                                    If Not tempStringList.Contains(tempItem) Then
                                        tempStringList.Add(tempItem)
                                    End If
                                End If
                            Next

                            Dim nextMarker As String = response.NextContinuationToken
                            listRequest.ContinuationToken = nextMarker
                        End If
                    Loop
                End If

                '' get unique values from the list
                results = tempStringList.Distinct().ToList()
            Catch ex As Exception
                Thread.Sleep(TimeSpan.FromSeconds(sleepDuration))
                retryCount += 1
                sleepDuration = retryCount * 2
            End Try
        Loop While retryCount <= 5 AndAlso Not gotData
        Return results
    End Function

    Public Sub DownloadBucketOrFolderFromS3(accessKey As String, secretKey As String, awsRegionName As String, awsBucket As String, bucketKey As String, destinationPath As String)
        Dim command As String
        Dim proc As System.Diagnostics.Process
        ' Runs the AWS CLI through cmd.exe, so aws must be on PATH. The three aws configure set
        ' commands write the keys and region into the CLI's default profile for the current user,
        ' where they persist after this method and apply to other CLI use by that user. One
        ' Process object is reused for all three by swapping Arguments and starting it again.
        proc = New Process()
        proc.StartInfo.RedirectStandardOutput = True
        proc.StartInfo.UseShellExecute = False
        proc.StartInfo.CreateNoWindow = True
        proc.StartInfo.FileName = "CMD.exe"
        command = $"/C aws configure set aws_access_key_id {QuoteCommandArgument(accessKey)}"
        proc.StartInfo.Arguments = command
        ' Each started process is waited on, so the three configure commands finish before the
        ' copy starts.
        proc.Start()
        proc.WaitForExit()
        command = $"/C aws configure set aws_secret_access_key {QuoteCommandArgument(secretKey)}"
        proc.StartInfo.Arguments = command
        proc.Start()
        proc.WaitForExit()
        command = $"/C aws configure set default.region {QuoteCommandArgument(awsRegionName)}"
        proc.StartInfo.Arguments = command
        proc.Start()
        proc.WaitForExit()
        Threading.Thread.Sleep(TimeSpan.FromSeconds(1))
        Dim s3String As String = awsBucket
        If Not String.IsNullOrWhiteSpace(bucketKey) Then
            s3String = $"{s3String}/{bucketKey}"
        End If
        Dim s3Argument As String = QuoteCommandArgument("s3://" & s3String)
        Dim destinationArgument As String = QuoteCommandArgument(destinationPath)
        ' The recursive copy brings down every object under the bucket path, recreating key
        ' segments as folders under destinationPath.
        command = $"/C aws s3 cp {s3Argument} {destinationArgument} --recursive"
        Process.Start("CMD.exe", command).WaitForExit()
        ' The recursive copy is waited on, and a further 30 seconds pass before the sync starts.
        Threading.Thread.Sleep(TimeSpan.FromSeconds(30))
        ' With --delete, local files that are not in the bucket folder are removed, so
        ' destinationPath ends up mirroring the bucket. The method returns once this sync has
        ' finished.
        command = $"/C aws s3 sync {s3Argument} {destinationArgument} --delete"
        Process.Start("CMD.exe", command).WaitForExit()
    End Sub

    ''' <summary>
    ''' Wraps a value in double quotes for cmd.exe after removing any quotes inside it, so the value
    ''' cannot end the quoted argument early. For example, my "bucket" becomes "my bucket", and
    ''' Nothing becomes a pair of quotes, an empty argument.
    ''' </summary>
    Private Function QuoteCommandArgument(value As String) As String
        If value Is Nothing Then
            Return """"""
        End If
        Return """" & value.Replace("""", String.Empty) & """"
    End Function
End Module
End Namespace
