' Encrypts each non-empty SSN in the MarriageParties and BirthAndDeaths tables inside one
' transaction, so both tables are converted or neither is. Each helper rewrites the values through
' the Security encryptor and submits its changes; Complete is reached only when both succeed.
Imports BrateNoSecUtil

Namespace BrateNo.AppUpdates.Versions
    Public Class UpdateV7
        Inherits AppUpdateBase

        Sub New()
            Version = 7
        End Sub

        Public Overrides Function Update() As Boolean
            Dim options As New System.Transactions.TransactionOptions()
            ' The transaction may run for up to five minutes before it times out.
            Dim t As New System.TimeSpan(0, 5, 0)
            options.Timeout = t
            Using dataContext As New ServerDataDC
                Using scope As New System.Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, options)
                    Try

                        Dim encryptor = New Security()

                        EncryptMarriagePartySsns(dataContext, encryptor)

                        EncryptBirthAndDeathSsns(dataContext, encryptor)

                        scope.Complete()
                        Return True

                    Catch ex As Exception
                        ' Returning before Complete lets the scope roll back both submissions when
                        ' it is disposed.
                        Return False
                    End Try
                End Using
            End Using
        End Function

        Private Sub EncryptMarriagePartySsns(ByRef dataContext As ServerDataDC, ByRef encryptor As Security)


            ' Null and empty SSNs are skipped and left as they are.
            For Each marriageParty In dataContext.MarriageParties.Where(Function(mp) mp.SSN IsNot Nothing AndAlso mp.SSN <> "")
                marriageParty.SSN = encryptor.Encrypt(marriageParty.SSN, "ENCRYPTION_KEY_PLACEHOLDER")

                ' DoEvents keeps the window responsive while many rows are processed.
                Application.DoEvents()
            Next

            dataContext.SubmitChanges()
        End Sub

        Private Sub EncryptBirthAndDeathSsns(ByRef dataContext As ServerDataDC, ByRef encryptor As Security)


            For Each bd In dataContext.BirthAndDeaths.Where(Function(bad) bad.Ssn IsNot Nothing AndAlso bad.Ssn <> "")
                bd.Ssn = encryptor.Encrypt(bd.Ssn, "ENCRYPTION_KEY_PLACEHOLDER")

                Application.DoEvents()
            Next

            dataContext.SubmitChanges()
        End Sub

    End Class
End Namespace
