' Shows a document's details in a collapsible sidebar and tells its host about related-document
' clicks and collapse or expand changes through events. When built outside the designer, it reads
' application options that adjust the legal-description converter and the assessor header. Each
' data-context change looks up a DocID property, queries that document's primary instrument, and
' relabels the party and file-number headers, with defaults as a fallback. The grip toggles the
' sidebar, and collapsing saves the current width so that expanding can restore it.
Imports System.ComponentModel
Imports System.Linq.Expressions
Imports System.Reflection
Imports System.Windows.Controls
Imports System.Windows.Input

Namespace BrateNo
Partial Public Class DocDetailsControl
    Inherits UserControl

    Public Event RelatedClick(docID As Integer)
    Public Event SidebarCollapsed()
    Public Event SidebarExpanded()

    ''' <summary>
    ''' Starts True, so the first grip click collapses the sidebar.
    ''' </summary>
    Private _expanded As Boolean = True
    Private _expandedWidth As Integer

    Public Sub New()
        InitializeComponent()

        If Not DesignerProperties.GetIsInDesignMode(Me) Then
            LoadSettings()
        End If
    End Sub

    Private Sub LoadSettings()
        Dim conv As CompactLegalConverter = DirectCast(Resources("LegalConverter"), CompactLegalConverter)

        If AppOptions.GetOption("use_str") = "yes" Then
            conv.SectionFirst = True
        End If

        Dim hdrTxt As String = AppOptions.GetOption("assessor_tab_label")

        If Not String.IsNullOrEmpty(hdrTxt) Then
            AssessorHeader.Text = hdrTxt
        End If
    End Sub

    Private Sub LoadInstrumentSettings()
        Dim p1 As String = String.Empty
        Dim p2 As String = String.Empty
        Dim fileNumLabel As String = "File Number"

        Dim dataObj = DataContext

        If dataObj IsNot Nothing Then
            ' Reflection lets any bound object with a DocID property drive the lookup; without
            ' one, the default labels stay.
            Dim properties = From pi In dataObj.GetType().GetProperties()
                             Where pi.Name = "DocID" Select value = pi.GetValue(dataObj, Nothing).ToString

            If properties.Any Then
                ' Val reads the leading number, so a non-numeric value gives 0 and skips the
                ' query.
                Dim docId As Integer = Val(properties.FirstOrDefault)

                If docId > 0 Then
                    Using context As New ServerDataDC
                    Dim instruments = From i In context.DocInstruments
                                      Where i.DocID = docId And i.IsPrimary
                                      Select i.Instrument

                    If instruments.Any Then
                        p1 = instruments.FirstOrDefault.Party1
                        p2 = instruments.FirstOrDefault.Party2
                        If instruments.FirstOrDefault.FileNumberGroup IsNot Nothing Then
                            fileNumLabel = instruments.FirstOrDefault.FileNumberGroup.FieldLabel
                            Debug.WriteLine("Found " & fileNumLabel & " label")
                        End If
                    End If
                    End Using
                End If
            End If
        End If

        ' Empty party names from the instrument also fall back to these defaults, not only a
        ' missing instrument.
        If String.IsNullOrEmpty(p1) Then p1 = "Grantors"
        If String.IsNullOrEmpty(p2) Then p2 = "Grantees"

        GrantorsHeader.Text = p1
        GranteesHeader.Text = p2
        FileNumberLabel.Text = fileNumLabel & ":"
    End Sub

    Private Sub Related_MouseLeftButtonDown(sender As System.Object, e As System.Windows.Input.MouseButtonEventArgs)
        Dim item As RelatedDetails = DirectCast(DirectCast(sender, TextBlock).DataContext, RelatedDetails)

        ' An item whose DocID is 0 or less has no document to open, so no event is raised.
        If item.DocID > 0 Then
            RaiseEvent RelatedClick(item.DocID)
        End If
    End Sub

    Private Sub Grip_GripClicked() Handles Grip.GripClicked
        If _expanded Then
            DoExpandCollapse(False)
        Else
            DoExpandCollapse(True)
        End If
    End Sub

    Private Sub DoExpandCollapse(expand As Boolean)
        If expand Then
            ContentPanel.Visibility = Windows.Visibility.Visible
            ' Width is restored only from the collapsed state, so expanding an already expanded
            ' sidebar keeps its current width.
            If Not _expanded Then Me.Width = _expandedWidth
            _expanded = True
            RaiseEvent SidebarExpanded()
        Else
            ' The width is saved only on a real collapse; otherwise collapsing twice would
            ' overwrite it with the grip's width.
            If _expanded Then _expandedWidth = Me.Width
            ContentPanel.Visibility = Windows.Visibility.Collapsed
            Me.Width = Grip.Width
            _expanded = False
            RaiseEvent SidebarCollapsed()
        End If
    End Sub

    Public Sub ExpandSidebar()
        DoExpandCollapse(True)
    End Sub

    Public Sub CollapseSidebar()
        DoExpandCollapse(False)
    End Sub

    Private Sub DocDetailsControl_DataContextChanged(sender As System.Object, e As System.Windows.DependencyPropertyChangedEventArgs) Handles Me.DataContextChanged
        LoadInstrumentSettings()
    End Sub
End Class
End Namespace
