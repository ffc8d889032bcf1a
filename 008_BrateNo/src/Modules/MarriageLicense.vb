Imports System.Data.OleDb

' The marriage licence module's lookup values (races, end reasons, proof types): the kinds of
' lookup, the check's error list and the edit control of frmMarriageSingleLookup, which keeps one
' value in its marriage lookup table.
Namespace MarriageLicenseModule

    Namespace Domain
        Namespace TypeDefinition
            ''' <summary>The marriage lookup lists (the Setup menu's Manage Marriage Races, End Reasons and Proof Types).</summary>
            Public Enum ValidationType
                Race
                EndReason
                ProofType
            End Enum
        End Namespace

        ''' <summary>What keeps a lookup value from being saved.</summary>
        Public Class ValidationErrorEventArgs
            Inherits EventArgs
            Public Property Criticals As New List(Of String)
        End Class
    End Namespace

    ''' <summary>
    ''' Edits one lookup value (its text, export value and whether it is active) and saves it to the
    ''' lookup's table: a new row for id 0, else the row of that id.
    ''' </summary>
    Public Class MarriageSingleLookupValue
        Inherits UserControl

        Public Event InvalidEntryError(ByVal sender As Object, ByVal e As Domain.ValidationErrorEventArgs)
        Public Event SuccessfulEntry(ByVal sender As Object, ByVal e As EventArgs)

        Friend ReadOnly ValueLabel As New Label With {.Name = "ValueLabel", .Location = New Point(0, 6), .AutoSize = True}
        Friend ReadOnly ValueTextBox As New TextBox With {.Name = "ValueTextBox", .Location = New Point(0, 24), .Width = 215, .MaxLength = 50}
        Friend ReadOnly ExportValueLabel As New Label With {.Name = "ExportValueLabel", .Location = New Point(0, 54), .AutoSize = True, .Text = "Export Value:"}
        Friend ReadOnly ExportValueTextBox As New TextBox With {.Name = "ExportValueTextBox", .Location = New Point(0, 72), .Width = 80}
        Friend ReadOnly ActiveCheckBox As New CheckBox With {.Name = "ActiveCheckBox", .Location = New Point(0, 98), .AutoSize = True, .Text = "Active", .Checked = True}

        Private _id As Integer
        Private _type As Domain.TypeDefinition.ValidationType

        Public Sub New()
            Controls.AddRange(New Control() {ValueLabel, ValueTextBox, ExportValueLabel, ExportValueTextBox, ActiveCheckBox})
        End Sub

        ''' <summary>The table, key, text and export columns of a lookup (no export column for proof types).</summary>
        Private Function Columns() As String()
            Select Case _type
                Case Domain.TypeDefinition.ValidationType.Race : Return {"MarriageRaces", "RaceID", "Race", "ExportValue"}
                Case Domain.TypeDefinition.ValidationType.EndReason : Return {"MarriageEndReasons", "ReasonID", "Reason", "ExportValue"}
                Case Else : Return {"MarriageProofTypes", "ProofTypeID", "Proof", Nothing}
            End Select
        End Function

        Public Sub LoadValidator(ByVal id As Integer, ByVal type As Domain.TypeDefinition.ValidationType)
            _id = id
            _type = type
            Dim c = Columns()
            ValueLabel.Text = c(2) & ":"
            ExportValueLabel.Visible = c(3) IsNot Nothing
            ExportValueTextBox.Visible = c(3) IsNot Nothing
            If id = 0 Then Return
            Using cmd As New OleDbCommand("SELECT * FROM " & c(0) & " WHERE " & c(1) & " = ?", modMain.SharedConnection)
                cmd.Parameters.AddWithValue("?", id)
                Using dr = cmd.ExecuteReader()
                    If dr.Read() Then
                        ValueTextBox.Text = dr(c(2)) & ""
                        If c(3) IsNot Nothing Then ExportValueTextBox.Text = dr(c(3)) & ""
                        ActiveCheckBox.Checked = Not IsDBNull(dr("Active")) AndAlso CBool(dr("Active"))
                    End If
                End Using
            End Using
        End Sub

        ''' <summary>Saves the value when it is given, not already in the list and its export value a number; else raises InvalidEntryError.</summary>
        Public Sub SaveValidator()
            Dim c = Columns()
            Dim text = ValueTextBox.Text.Trim()
            Dim errors As New Domain.ValidationErrorEventArgs
            If text = "" Then errors.Criticals.Add("Please enter a value.")
            Using cmd As New OleDbCommand("SELECT COUNT(*) FROM " & c(0) & " WHERE " & c(2) & " = ? AND " & c(1) & " <> ?", modMain.SharedConnection)
                cmd.Parameters.AddWithValue("?", text)
                cmd.Parameters.AddWithValue("?", _id)
                If text <> "" AndAlso CInt(cmd.ExecuteScalar()) > 0 Then errors.Criticals.Add("""" & text & """ is already in the list.")
            End Using
            Dim exportValue As Object = DBNull.Value
            If c(3) IsNot Nothing AndAlso ExportValueTextBox.Text.Trim() <> "" Then
                If Integer.TryParse(ExportValueTextBox.Text.Trim(), Nothing) Then exportValue = CInt(ExportValueTextBox.Text.Trim()) Else errors.Criticals.Add("The export value must be a number.")
            End If
            If errors.Criticals.Count > 0 Then
                RaiseEvent InvalidEntryError(Me, errors)
                Return
            End If

            Dim sql As String
            If _id = 0 Then
                sql = "INSERT INTO " & c(0) & " (" & c(2) & ", Active" & If(c(3) Is Nothing, "", ", " & c(3)) & ") VALUES (?, ?" & If(c(3) Is Nothing, "", ", ?") & ")"
            Else
                sql = "UPDATE " & c(0) & " SET " & c(2) & " = ?, Active = ?" & If(c(3) Is Nothing, "", ", " & c(3) & " = ?") & " WHERE " & c(1) & " = ?"
            End If
            Using cmd As New OleDbCommand(sql, modMain.SharedConnection)
                cmd.Parameters.AddWithValue("?", text)
                cmd.Parameters.AddWithValue("?", ActiveCheckBox.Checked)
                If c(3) IsNot Nothing Then cmd.Parameters.AddWithValue("?", exportValue)
                If _id <> 0 Then cmd.Parameters.AddWithValue("?", _id)
                cmd.ExecuteNonQuery()
            End Using
            RaiseEvent SuccessfulEntry(Me, EventArgs.Empty)
        End Sub

    End Class

End Namespace
