Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Query

Namespace BrateNo.Controls.GridSearchControls
    ''' <summary>
    ''' The document search's criteria: a document number (or the range from it to another), the
    ''' volume, book and page, and one of the user's departments or all of them. A blank box is no
    ''' criterion.
    ''' </summary>
    Public Class DocumentSearchCriteriaControl
        Inherits UserControl

        ''' <summary>
        ''' The text of the extra first item that GetDepartmentsForSelection is asked to add to the
        ''' department list.
        ''' </summary>
        Public Const AllDepartments As String = "All Departments"

        ''' <summary>
        ''' The number and page boxes are SearchCriteriaTextBoxes, read through MaskedText in
        ''' GetCriteria.
        ''' </summary>
        Friend ReadOnly DocNumberFrom As New SearchCriteriaTextBox With {.Name = "DocNumberFrom", .Width = 110}
        Friend ReadOnly DocNumberTo As New SearchCriteriaTextBox With {.Name = "DocNumberTo", .Width = 110}
        Friend ReadOnly VolCert As New TextBox With {.Name = "VolCert", .Width = 60}
        Friend ReadOnly Book As New TextBox With {.Name = "Book", .Width = 60}
        Friend ReadOnly Page As New SearchCriteriaTextBox With {.Name = "Page", .Width = 60}
        ''' <summary>
        ''' DisplayText and Value are StandardComboBoxItem properties, which GetCriteria relies on
        ''' when it casts the items.
        ''' </summary>
        Friend ReadOnly DeptList As New ComboBox With {.Name = "DeptList", .Width = 170, .DropDownStyle = ComboBoxStyle.DropDownList,
                                                       .DisplayMember = "DisplayText", .ValueMember = "Value"}
        ''' <summary>
        ''' These captions depend on program options, so their text is set at Load rather than here.
        ''' </summary>
        Private ReadOnly _volCertLabel As New Label With {.AutoSize = True, .Margin = New Padding(12, 6, 0, 0)}
        Private ReadOnly _bookLabel As New Label With {.AutoSize = True, .Margin = New Padding(12, 6, 0, 0)}
        Private ReadOnly _pageLabel As New Label With {.AutoSize = True, .Margin = New Padding(12, 6, 0, 0)}

        Public Sub New()
            Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = True}
            panel.Controls.AddRange(New Control() {
                New Label With {.Text = "Document #:", .AutoSize = True, .Margin = New Padding(3, 6, 0, 0)}, DocNumberFrom,
                New Label With {.Text = "to", .AutoSize = True, .Margin = New Padding(3, 6, 0, 0)}, DocNumberTo,
                _volCertLabel, VolCert, _bookLabel, Book, _pageLabel, Page,
                New Label With {.Text = "Department:", .AutoSize = True, .Margin = New Padding(12, 6, 0, 0)}, DeptList})
            Controls.Add(panel)
            ' The same height as the panel DocumentSearchControl puts this control in.
            Height = 64
        End Sub

        ''' <summary>The office's names for volume, book and page; the user's departments, the current one chosen.</summary>
        Private Sub DocumentSearchCriteriaControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            _volCertLabel.Text = VolCertLabel & ":"
            ' When ShowVolCert is off, both the label and the box are hidden, and GetCriteria
            ' sends an empty VolCert.
            _volCertLabel.Visible = ShowVolCert
            VolCert.Visible = ShowVolCert
            _bookLabel.Text = BookLabel & ":"
            _pageLabel.Text = PageLabel & ":"
            ' The list holds only the current user's departments, with All Departments added
            ' first.
            DeptList.DataSource = New Services.DepartmentService(SqlConnectionString).GetDepartmentsForSelection(
                New DepartmentCriteria With {.UserId = CurrentUser.UserID, .IncludeAdditionalItemFirst = True, .AdditionalFirstItemText = AllDepartments})
            ' Value is nullable, so the ID is cast to Integer? to match. With no current
            ' department, the selection stays on the first item the data source selects.
            If CurrentUser.CurrentDeptID > 0 Then DeptList.SelectedValue = CType(CurrentUser.CurrentDeptID, Integer?)
        End Sub

        ''' <summary>The search these boxes ask for: All Departments is every department of the user's.</summary>
        Public Function GetCriteria() As DocSearchEngineCriteria
            ' Only items with a Value above 0 count as departments. For a user with departments 3
            ' and 5, this gives {3, 5}.
            Dim departments = DeptList.Items.Cast(Of StandardComboBoxItem)().Where(Function(d) d.Value > 0).Select(Function(d) d.Value.Value).ToList()
            Dim chosen = TryCast(DeptList.SelectedItem, StandardComboBoxItem)
            ' A chosen real department replaces the whole list. Choosing 5 gives {5}, while All
            ' Departments keeps {3, 5}.
            If chosen IsNot Nothing AndAlso chosen.Value > 0 Then departments = New List(Of Integer) From {chosen.Value.Value}
            Return New DocSearchEngineCriteria With {
                .DepartmentFilters = departments,
                .DocumentNumbers = New Common.DocSearch.DocNumberFilter With {.StartNumber = DocNumberFrom.MaskedText.Trim(), .EndNumber = DocNumberTo.MaskedText.Trim()},
                .BookPage = New Common.DocSearch.BookPageFilter With {.VolCert = If(ShowVolCert, VolCert.Text.Trim(), ""), .Book = Book.Text.Trim(), .Page = Page.MaskedText.Trim()}}
        End Function

        Public Sub ClearCriteria()
            ' Only the text boxes are cleared; the department choice is kept. The
            ' SearchCriteriaTextBoxes fit this loop because they inherit TextBox.
            For Each box As TextBox In {DocNumberFrom, DocNumberTo, VolCert, Book, Page}
                box.Text = ""
            Next
        End Sub

    End Class

    ''' <summary>A criteria box whose text is set and read as MaskedText.</summary>
    Public Class SearchCriteriaTextBox
        Inherits TextBox

        Public Property MaskedText As String
            Get
                ' MaskedText only passes the Text through, unchanged in both directions.
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property
    End Class
End Namespace
