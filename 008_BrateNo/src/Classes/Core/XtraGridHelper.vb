' Helpers for DevExpress grid views: finding a row handle by row object, hiding column header menu
' items, and saving or restoring a view's layout as text. SaveGridLayoutToOptions serialises the
' layout with column options and data settings but no appearance or visual options, then stores
' the text as an option for the current user under the given key. RestoreGridViewSettings reads
' such text back with the same option set, so the two option blocks must stay in step. Menu items
' are located by comparing captions with the active grid localizer's strings.
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Localization
Imports System.IO
Imports BrateNo.Common.Criteria


Namespace BrateNo.Classes.Core
Public Module XtraGridHelper

    ''' <summary>
    ''' Takes in a row and compares to all other rows in the XtraGrid's GridView. If the row matches a row on the gridView it
    ''' returns the row handle.
    ''' </summary>
    ''' <param name="view"></param>
    ''' <param name="row"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindRowHandleByRowObject(ByVal view As Views.Grid.GridView, ByVal row As Object) As Integer
        If row IsNot Nothing Then
            ' Only data row handles 0 to DataRowCount-1 are visited, and the first row whose
            ' object Equals the argument wins.
            For i As Integer = 0 To view.DataRowCount - 1
                If row.Equals(view.GetRow(i)) Then
                    Return i
                End If
            Next
        End If
        ' Integer.MinValue signals a null row or no match.
        Return Integer.MinValue
    End Function

    ''' <summary>
    ''' Hides ContextMenu for GridColumnHeader
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>

    Public Sub HideNonUsedContextMenuItems(ByVal e As PopupMenuShowingEventArgs)
        ' Only the column header menu is changed; other menu types are left as they are.
        If e.MenuType = GridMenuType.Column Then

            ' hide 'Group By Box'
            Dim item1 As DXMenuItem = _GetItemByStringId(e.Menu, GridStringId.MenuColumnGroupBox)
            'hide 'Column Chooser'
            Dim item2 As DXMenuItem = _GetItemByStringId(e.Menu, GridStringId.MenuColumnCustomization)
            'hide 'Group by this column'
            Dim item3 As DXMenuItem = _GetItemByStringId(e.Menu, GridStringId.MenuColumnGroup)
            'hide 'Columns'
            Dim item4 As DXMenuItem = _GetItemByStringId(e.Menu, GridStringId.MenuColumns)
            'hide 'RESTORE ORIGIN LAYOUT'
            Dim item5 As DXMenuItem = _GetItemByStringId(e.Menu, GridStringId.MenuColumnBestFitAllColumns)
            If item1 IsNot Nothing Then
                item1.Visible = False
            End If
            If item2 IsNot Nothing Then
                item2.Visible = False
            End If
            If item3 IsNot Nothing Then
                item3.Visible = False
            End If
            If item4 IsNot Nothing Then
                item4.Visible = False
            End If
            If item5 IsNot Nothing Then
                item5.Visible = False
            End If
        End If
    End Sub

    Public Sub RestoreGridViewSettings(ByVal settingsXmlString As String, gridViewToRestoreTo As Views.Grid.GridView)
        Using memStream = New MemoryStream()
            Using stmWriter = New StreamWriter(memStream)
                ' These settings match SaveGridLayoutToOptions, so appearance and visual options
                ' are neither saved nor restored.
                Dim options As New OptionsLayoutGrid()
                With options
                    .Columns.StoreAllOptions = True
                    .StoreDataSettings = True
                    .StoreAppearance = False
                    .StoreVisualOptions = False
                End With

                'Put gridLayout into memStream
                If Not String.IsNullOrWhiteSpace(settingsXmlString) Then
                    ' Blank or empty settings skip the restore, leaving the current layout.
                    stmWriter.WriteLine(settingsXmlString)
                    ' Flush moves the writer's buffered text into memStream, which could otherwise
                    ' still be empty when read.
                    stmWriter.Flush()
                    ' Writing left the position at the end, so the stream is rewound before
                    ' reading.
                    memStream.Seek(0, SeekOrigin.Begin)
                    'Access from memStram via RestoreLayoutFromStream
                    gridViewToRestoreTo.RestoreLayoutFromStream(memStream, options)
                    ' Filters are cleared after restoring, so a filter kept in the saved data
                    ' settings is not left active.
                    gridViewToRestoreTo.ClearColumnsFilter()
                End If
            End Using
        End Using
    End Sub

    Public Sub SaveGridLayoutToOptions(gridView As Views.Grid.GridView, userOptionKeyToSaveTo As String)
        Using memStream As New MemoryStream
            'Save Grid Layout to Memory Stream
            Dim options = New OptionsLayoutGrid()
            options.Columns.StoreAllOptions = True
            options.StoreDataSettings = True
            options.StoreAppearance = False
            options.StoreVisualOptions = False
            gridView.SaveLayoutToStream(memStream, options)
            'Read from memory stream into our DB
            memStream.Seek(0, SeekOrigin.Begin)
            Using stmReader = New StreamReader(memStream)
                Dim gridLayout As String = stmReader.ReadToEnd()
                ' The layout text is written through a new service on SqlConnectionString, keyed
                ' by the current user's ID and the given option key.
                Dim utilitiesService As New Services.UtilitiesService(SqlConnectionString)
                utilitiesService.SetOption(New OptionCriteria() With { _
                                                    .UserId = CurrentUser.UserID, _
                                                    .OptionKey = userOptionKeyToSaveTo, _
                                                    .OptionValue = gridLayout})
            End Using
        End Using
    End Sub


    ' get item by GridStringId
    Private Function _GetItemByStringId(ByVal popupMenu As DXPopupMenu, ByVal id As GridStringId) As DXMenuItem
        Dim item As DXMenuItem

        ' The popup is cast to DXSubMenuItem to reach its Items; a caption differing from the
        ' localizer's string is not found and Nothing is returned.
        For Each item In CType(popupMenu, DXSubMenuItem).Items
            If item.Caption = GridLocalizer.Active.GetLocalizedString(id) Then
                Return item
            End If
        Next
        Return Nothing
    End Function


End Module
End Namespace
