' Builds a SQL filter fragment from the group picked in comboGroups. When the control loads, it
' first restores that combo's last state from a per-user option.
Imports BrateNo
Namespace BrateNo
Public Class GroupSelector

    Private css As ControlStateSerialization = New ControlStateSerialization
    Public ReadOnly Property GroupSelectionCriteria As String
        Get
            Return getGroupSelection()
        End Get
    End Property
    Private Sub GroupSelector_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        css.AddControl(comboGroups)
        ' An empty stored state means nothing was saved, so the combo keeps its default.
        Dim lastState As String = AppOptions.GetOptionByUser("customer_statements_state", CurrentUser.UserID)
        If lastState <> "" Then css.SetState(lastState)
    End Sub

    ''' <summary>
    ''' The result begins with " AND " so it can be appended to an existing WHERE clause. With group
    ''' 5 selected, it limits CustomerID to members of group 5. With nothing selected, it returns an
    ''' empty string and the query stays unchanged.
    ''' </summary>
    Private Function getGroupSelection() As String
        If comboGroups.SelectedValue IsNot Nothing Then
            Return " AND CustomerID in (SELECT Customers.CustomerID FROM Customers INNER JOIN CustomerGroups ON Customers.CustomerID = CustomerGroups.CustomerID INNER JOIN Groups ON CustomerGroups.GroupID = Groups.GroupID WHERE(CustomerGroups.GroupID = " & comboGroups.SelectedValue.ToString & "))"
        Else
            Return String.Empty
        End If
    End Function

    Protected Sub LoadGroups()
        GroupBindingSource.DataSource = Group.GetGroups(True)
    End Sub

End Class
End Namespace
