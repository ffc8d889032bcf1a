' Shows a list of pending database commands and runs them against the database behind DBConStr,
' changing each row's icon as its command starts, succeeds or fails. The caller fills colCommands
' before the form loads. Load turns each command into a list item whose Tag holds the command, and
' DoUpdate later reads the commands back from those items rather than from the collection.
' Non-patch commands run first in ascending version order, then patch commands, all inside one
' transaction except commands flagged NoTransaction, which DoNoTransUpdate runs on their own
' connection. On success the versions reached are recorded and the transaction committed; a
' failure rolls it back.
Imports System.Data.OleDb
Namespace BrateNo
Public Class frmDBUpdate
    ''' <summary>
    ''' Commands to show and run. It must be assigned before the form loads, because Load enumerates
    ''' it.
    ''' </summary>
    Friend colCommands As Collection

    Private Sub frmDBUpdate_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        LoadTaskItems()
    End Sub

    Public Sub LoadTaskItems()
        ' BeginUpdate/EndUpdate hold off repainting, so the list is drawn once after all items are
        ' added.
        lvwCommands.BeginUpdate()

        For Each oDC As DatabaseVersion.DataCommand In colCommands
            Dim oListItem As New ListViewItem
            oListItem.Text = oDC.Description
            ' The Tag carries the command itself, which DoUpdate casts back when it walks the
            ' items.
            oListItem.Tag = oDC
            oListItem.ImageKey = "db"
            lvwCommands.Items.Add(oListItem)
        Next

        lvwCommands.EndUpdate()
    End Sub

    Public Function DoUpdate() As Boolean
        'Do update
        Dim dbcon As OleDbConnection = New OleDbConnection
        Dim dbcmd As OleDbCommand = New OleDbCommand
        Dim blnRet As Boolean = True
        Dim oDC As DatabaseVersion.DataCommand

        Dim intMaxDBV As Integer
        Dim intMinDBV As Integer
        Dim intMaxPDBV As Integer
        Dim intMinPDBV As Integer
        Dim NewDBVer As Integer
        Dim NewPatchDBVer As Integer
        ' Finds the version range of each kind of command, using zero as "not yet set", so the
        ' first command of a kind always sets both bounds. For non-patch versions 12, 14 and 13
        ' this gives min 12 and max 14.
        For Each oDC In colCommands
            If Not oDC.isPatch Then
                If oDC.Version < intMinDBV Or intMinDBV = 0 Then intMinDBV = oDC.Version
                If oDC.Version > intMaxDBV Or intMaxDBV = 0 Then intMaxDBV = oDC.Version
            Else
                If oDC.Version < intMinPDBV Or intMinPDBV = 0 Then intMinPDBV = oDC.Version
                If oDC.Version > intMaxPDBV Or intMaxPDBV = 0 Then intMaxPDBV = oDC.Version
            End If
        Next

        dbcon.ConnectionString = DBConStr
        dbcon.Open()
        Dim dbtn As OleDbTransaction = dbcon.BeginTransaction

        dbcmd.Connection = dbcon
        dbcmd.Transaction = dbtn
        ' Allows 300 seconds per statement, since one command may be a long schema change.
        dbcmd.CommandTimeout = 300


        Dim vCurVer As Integer
        Dim sn_SQL As String
        ' Walks every integer in the range, so for versions 12 and 14 the pass for 13 matches
        ' nothing. Within one version, commands run in list order. With no non-patch commands both
        ' bounds stay 0 and the loop runs once, for version 0.
        For vCurVer = intMinDBV To intMaxDBV
            For Each oListItem As ListViewItem In lvwCommands.Items
                Dim oDCfromItem = DirectCast(oListItem.Tag, DatabaseVersion.DataCommand)

                If oDCfromItem.Version = vCurVer And Not oDCfromItem.isPatch Then
                    ' Set before the command runs. Because versions ascend, it ends as the last
                    ' version that started, and it is written only if nothing failed.
                    NewDBVer = vCurVer


                    oListItem.ImageKey = "play"
                    ' DoEvents lets the list repaint the new icon while the update runs
                    ' synchronously on the UI thread.
                    Application.DoEvents()

                    If oDCfromItem.NoTransaction Then
                        'We have set NoTransaction to TRUE so that on DB failure, we don't care.  Exit runtime status.
                        'User will be prompted to roll back.
                        If DoNoTransUpdate(oDCfromItem) Then
                            oListItem.ImageKey = "ok"
                            Application.DoEvents()
                        Else
                            oListItem.ImageKey = "error"
                            Application.DoEvents()
                            blnRet = False
                            ' Exit For leaves only the item loop; the check after the item loop
                            ' then leaves the version loop.
                            Exit For
                        End If

                    Else
                        'This is a transaction guarded DB update
                        'Rollback in failure state.
                        sn_SQL = oDCfromItem.SQL
                        Try
                            dbcmd.CommandText = sn_SQL
                            dbcmd.ExecuteNonQuery()
                            oListItem.ImageKey = "ok"
                            Application.DoEvents()
                        Catch ex As Exception
                            oListItem.ImageKey = "error"
                            Application.DoEvents()
                            Debug.WriteLine(ex.Message)
                            blnRet = False
                            Exit For
                        End Try
                    End If

                End If
            Next
            If Not blnRet Then Exit For
        Next


        'At this point, we can do any 'patch' updates that need to retroactively change
        'data in tables from a previous database version.  This frequently is in the context
        'of a combined service pack for Elite.

        Dim vCurPatchVer As Integer
        ' Patch commands run only when every regular command succeeded, using the same per-version
        ' pass.
        If blnRet = True Then


            For vCurPatchVer = intMinPDBV To intMaxPDBV
                For Each oListItem As ListViewItem In lvwCommands.Items
                    Dim oDCfromItem = DirectCast(oListItem.Tag, DatabaseVersion.DataCommand)

                    If oDCfromItem.Version = vCurPatchVer And oDCfromItem.isPatch Then
                        NewPatchDBVer = vCurPatchVer


                        oListItem.ImageKey = "play"
                        Application.DoEvents()

                        If oDCfromItem.NoTransaction Then
                            'We have set NoTransaction to TRUE so that on DB failure, we don't care.  Exit runtime status.
                            'User will be prompted to roll back.
                            If DoNoTransUpdate(oDCfromItem) Then
                                oListItem.ImageKey = "ok"
                                Application.DoEvents()
                            Else
                                oListItem.ImageKey = "error"
                                Application.DoEvents()
                                blnRet = False
                                Exit For
                            End If

                        Else


                            'This is a transaction guarded DB update
                            'Rollback in failure state.
                            sn_SQL = oDCfromItem.SQL
                            Try
                                ' A patch command with blank SQL counts as success and only
                                ' advances NewPatchDBVer.
                                If Not String.IsNullOrWhiteSpace(sn_SQL) Then
                                    dbcmd.CommandText = sn_SQL
                                    dbcmd.ExecuteNonQuery()
                                End If
                                oListItem.ImageKey = "ok"
                                Application.DoEvents()
                            Catch ex As Exception
                                oListItem.ImageKey = "error"
                                Application.DoEvents()
                                Debug.WriteLine(ex.Message)
                                blnRet = False
                                Exit For
                            End Try
                        End If

                    End If
                Next
                If Not blnRet Then Exit For
            Next
        End If


        If blnRet = True Then
            Try

            If NewDBVer <> 0 Then
                ' The version is an Integer, so concatenating it into the statement yields a plain
                ' number literal.
                sn_SQL = "UPDATE Options SET OptionValue = " & NewDBVer & " WHERE OptionKey = 'db_ver'"
                dbcmd.CommandText = sn_SQL
                dbcmd.ExecuteNonQuery()
            End If

            If NewPatchDBVer <> 0 Then
                ' Receives the open connection and transaction, so the patch version is written
                ' inside the same unit of work as the commands.
                AppOptions.SetOption("db_patch_ver", CStr(NewPatchDBVer), dbcon, dbtn)
            End If

            dbtn.Commit()
            Catch
                Try
                    dbtn.Rollback()
                Catch
                End Try
                dbtn.Dispose()
                dbcmd.Dispose()
                dbcon.Close()
                dbcon.Dispose()
                Throw
            End Try
        Else
            ' Undoes the transaction-guarded commands; NoTransaction commands already took effect
            ' on their own connections.
            dbtn.Rollback()
        End If

        dbcmd.Dispose()
        dbcon.Close()
        dbcon.Dispose()

        Return blnRet
    End Function

    ''' <summary>
    ''' Executes one command on its own connection with no transaction. A failing statement is
    ''' reported as False instead of throwing, and the connection is closed in both cases.
    ''' </summary>
    Public Function DoNoTransUpdate(dc As DatabaseVersion.DataCommand) As Boolean
        'Do update
        Dim dbcon As OleDbConnection = New OleDbConnection
        Dim dbcmd As OleDbCommand = New OleDbCommand
        Dim blnRet As Boolean = True

        dbcon.ConnectionString = DBConStr
        dbcon.Open()

        dbcmd.Connection = dbcon
        dbcmd.CommandText = dc.SQL

        Try
            dbcmd.ExecuteNonQuery()
            blnRet = True
        Catch ex As Exception
            blnRet = False
        End Try

        dbcmd.Dispose()
        dbcon.Close()
        dbcon.Dispose()

        Return blnRet
    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Both buttons stay disabled while DoUpdate runs, so the update cannot be started twice or
        ' the form closed midway.
        btnOK.Enabled = False
        btnCancel.Enabled = False
        If DoUpdate() Then
            Me.Close()
        Else
            ' Setting DialogResult to None keeps the form open after a failure so the user can see
            ' the error icons. Only the renamed Close button stays usable.
            Me.DialogResult = Windows.Forms.DialogResult.None

            btnOK.Enabled = False
            btnCancel.Text = "Close"
            btnCancel.Enabled = True
            MessageBox.Show("Database update failed.  Please contact Fabrikam Support", "MelriBex Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
End Namespace
