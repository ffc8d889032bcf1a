Namespace BrateNo
Partial Public Class DatabaseVersion
    Dim iNewestVersion As Integer = 480

    ''' <summary>
    ''' This is the patch version number.  It is used for patch updates to the currently installed database.
    ''' The first patch is version 1 and so on.  The first patch to some version will ship with updates for that
    ''' version, but also updates for one more older version.
    ''' </summary>
    ''' <remarks>The highest patch version number will be used when there is an upgrade</remarks>
    Private Const PATCH_VERSION As Integer = 9

    Public ReadOnly Property GetPatchVersion() As Integer
        Get
            Return PATCH_VERSION
        End Get
    End Property

    ''' <summary>
    ''' Checks if the db is of the correct version and if not, runs the db conversion.
    ''' </summary>
    ''' <param name="parent">The parent form</param>
    ''' <returns>Returns true if the db version is correct or if it successfully converted to the new version.</returns>
    Public Function CheckDBVersion(ByVal parent As Form) As Boolean
        Dim bRes As Boolean = True
        ' Val turns non-numeric text into 0, so every update above 0 is then selected.
        Dim db_ver As Integer = Val(AppOptions.GetOption("db_ver"))
        Dim patch_ver As Integer = Val(AppOptions.GetOption("db_patch_ver"))

        ' Either a schema or a patch level below the newest one is enough to need updates.
        If db_ver < iNewestVersion Or patch_ver < PATCH_VERSION Then
            Dim ColUpdates As Collection = GetRequiredUpdates(db_ver, patch_ver)
            Dim ufDBUpdate As New frmDBUpdate
            ufDBUpdate.colCommands = ColUpdates

            ' Any result other than OK, including closing the dialog, returns False.
            If ufDBUpdate.ShowDialog(parent) = Windows.Forms.DialogResult.OK Then
                bRes = True
            Else
                bRes = False
            End If
        End If

        Return bRes
    End Function

    ''' <summary>
    ''' Counts the numbers of required updates to the currently installed database
    ''' </summary>
    ''' <returns>Number of required updates</returns>
    ''' <remarks>It does not return the number of COMMANDS.  A command can itself add several lines to a script.</remarks>
    Public Function RequiredUpdateCount() As Integer
        Dim ColUpdates As New Collection
        Dim db_ver As Integer = Val(AppOptions.GetOption("db_ver"))
        Dim patch_ver As Integer = Val(AppOptions.GetOption("db_patch_ver"))
        If db_ver < iNewestVersion Or patch_ver < PATCH_VERSION Then
            ColUpdates = GetRequiredUpdates(db_ver, patch_ver)
        End If

        ' This is 0 when both levels are already current.
        Return ColUpdates.Count
    End Function

    Private Function GetRequiredUpdates(ByVal CurrentVersion As Integer, ByVal currentPatchVersion As Integer) As Collection
        Dim ColUpdates As New Collection
        Dim ColAllUpdates As Collection = GetAllUpdates()
        For Each item As DataCommand In ColAllUpdates
            Dim cmd As DataCommand = item
            ' Only schema updates in the range (CurrentVersion, iNewestVersion] are kept; for
            ' example, db_ver 478 selects versions 479 and 480.
            If cmd.Version > CurrentVersion And cmd.Version <= iNewestVersion Then
                ColUpdates.Add(cmd)
            End If
        Next
        ' Patch commands are added after all schema upgrade commands.
        Dim colPatchUpdates As Collection = GetPatchUpdates()
        For Each item As DataCommand In colPatchUpdates
            Dim cmd As DataCommand = item
            ' Patch numbers are compared only against the stored patch level, not the schema
            ' version; for example, patch_ver 7 selects patches 8 and 9.
            If cmd.Version > currentPatchVersion And cmd.Version <= PATCH_VERSION Then
                ColUpdates.Add(cmd)
            End If
        Next
        Return ColUpdates
    End Function
End Class
End Namespace
