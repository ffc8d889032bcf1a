Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums

Namespace BrateNo.Forms.MiscellaneousDialogs
    ''' <summary>
    ''' Shows the items a validation returned. When all of them are only warnings or information the
    ''' user may go on (OK); any other item leaves only Close (Cancel).
    ''' </summary>
    Public Class DisplayValidationResultsForm

        Private Shared ReadOnly _passable As ErrorSeverity() = {ErrorSeverity.Warning, ErrorSeverity.Information, ErrorSeverity.NonCritical}

        Public Sub New(ByVal validationItems As IEnumerable(Of ValidationItem))
            InitializeComponent()
            Dim canContinue As Boolean = True
            For Each item In validationItems
                Dim passable As Boolean = _passable.Contains(item.Severity)
                lvItems.Items.Add(New ListViewItem({item.Severity.ToString(), item.Message}) With {.ForeColor = If(passable, SystemColors.WindowText, Color.DarkRed)})
                canContinue = canContinue AndAlso passable
            Next
            btnContinue.Visible = canContinue
            btnClose.Text = If(canContinue, "Cancel", "Close")
        End Sub

    End Class
End Namespace
