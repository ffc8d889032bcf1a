' Loads and saves per-document data for the document form: image-type menus, the image table,
' custom field definitions and values, grantor and grantee parties, and the document's classes.
' Custom fields follow a fixed order. LoadCustomFields builds the grid table from the primary
' instrument's field group and adds one editor per field. LoadCustomFieldValues fills that same
' table for lDocID, and SaveCustomFieldValues writes it back inside the caller's transaction. Both
' of those take the table from gcFields.DataSource and do nothing if it is Nothing, so
' LoadCustomFields must run first. Party loads replace the rows of the table already bound to each
' party list editor.
#Region "Imports"

Imports Atalasoft.Imaging
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Collections.Generic
Imports System.IO
Imports System.Drawing
Imports DevExpress.Utils
Imports System.Linq
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid

#End Region

Namespace BrateNo
Partial Public Class frmDocument
    Inherits BratenoFormTemplate


#Region "Functions"

    ''' <summary>
    ''' Returns True when at least one event log entry for this document is titled "Flagged for
    ''' Removal". The Using block disposes the data context once the Any query has run.
    ''' </summary>
    Private Function HasIDocFlag() As Boolean
        Using db As New ServerDataDC
            Return (From el In db.EventLogs Where el.ItemID = lDocID AndAlso el.Title = "Flagged for Removal").Any
        End Using
    End Function

    ''' <summary>
    ''' Fills the toolbar and image popup "set type" menus with identical items, one per image type.
    ''' Each item's Tag holds the ImageTypeID, so a click handler reads the id from the item rather
    ''' than from its caption.
    ''' </summary>
    Public Sub LoadImageTypes()
        Dim db As New ServerDataDC
        Dim qImageTypes = From t In db.ImageTypes

        ' Both menus are cleared first, so calling this again rebuilds them instead of appending
        ' duplicates.
        tbbThumbSetType.DropDownItems.Clear()
        ImageControl.miImagePopSetType.DropDown.Items.Clear()

        Dim tsi As ToolStripItem
        For Each t In qImageTypes
            tsi = tbbThumbSetType.DropDownItems.Add(t.Name)
            tsi.Tag = t.ImageTypeID

            tsi = ImageControl.miImagePopSetType.DropDownItems.Add(t.Name)
            tsi.Tag = t.ImageTypeID
        Next
    End Sub

    ''' <summary>
    ''' Looks up the name for an ImageTypeID and returns an empty string when no row matches, so
    ''' callers never get Nothing.
    ''' </summary>
    Public Function GetImageTypeName(imageTypeID As Integer) As String
        Dim db As New ServerDataDC
        Dim qTypeName = From i In db.ImageTypes Where i.ImageTypeID = imageTypeID
        If qTypeName.Any Then
            Return qTypeName.First.Name
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Replaces dtImages with a fresh empty table. Columns added by name alone get the DataTable
    ''' default type, String. XMPData is also String, and LastModified is DateTime, so any value
    ''' assigned to it must be a date or DBNull.
    ''' </summary>
    Public Sub InitTables()
        dtImages = New DataTable
        dtImages.Columns.Add("ImageID")
        dtImages.Columns.Add("Filename")
        dtImages.Columns.Add("Path")
        dtImages.Columns.Add("OldFilename")
        dtImages.Columns.Add("OldPath")
        dtImages.Columns.Add("Page")
        dtImages.Columns.Add("Status")
        dtImages.Columns.Add("New")
        dtImages.Columns.Add("ImageTypeID")
        dtImages.Columns.Add("XMPData", System.Type.[GetType]("System.String"))
        dtImages.Columns.Add("LastModified", System.Type.[GetType]("System.DateTime"))
    End Sub

    Public Sub LoadCustomFields()
        Dim objConnect As New OleDb.OleDbConnection
        Dim objCommand As New OleDb.OleDbCommand
        Dim objReader As OleDb.OleDbDataReader
        Dim sSQL As String
        Dim fieldGroupID As Integer
        Dim sTabName As String
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim sFieldType As String
        Dim iMaxLength As Integer
        Dim riti As RepositoryItemTextEdit
        Dim ritb As RepositoryItemCheckEdit
        Dim ritd As RepositoryItemDateEdit
        Dim ritl As RepositoryItemComboBox
        Dim sListValues As String
        Dim sArray() As String
        Dim sItem As String

        ' Editors from a previously loaded document are dropped first, so the grid only holds
        ' items for the current field group.
        gcFields.RepositoryItems.Clear()
        dt.Columns.Add("FieldID")
        dt.Columns.Add("FieldName")
        dt.Columns.Add("FieldType")
        dt.Columns.Add("FieldValue")

        objConnect.ConnectionString = DBConStr
        objConnect.Open()
        objCommand.Connection = objConnect

        'Get the FieldGroupID for this class
        sSQL = "SELECT CustomFieldGroups.*  " & _
               "FROM CustomFieldGroups INNER JOIN Instruments ON Instruments.FieldGroupID = CustomFieldGroups.FieldGroupID " & _
               "WHERE Instruments.InstrumentID = " & iiPrimary.InstrumentID
        objCommand.CommandText = sSQL
        objReader = objCommand.ExecuteReader
        If objReader.Read Then
            ' Appending "" turns a DBNull column into an empty string, which Val then reads as 0.
            fieldGroupID = Val(objReader("FieldGroupID") & "")
            sTabName = objReader("TabName") & ""
        Else
            fieldGroupID = 0
            sTabName = ""
        End If
        objReader.Close()
        ' A group with TabName "Liens" gives the caption "Extended [Liens]". With no group, or a
        ' blank name, the caption is plain "Extended".
        If Not sTabName = "" Then
            tabExtended.Text = "Extended [" & sTabName & "]"
        Else
            tabExtended.Text = "Extended"
        End If

        ' With no field group (ID 0), the grid is still bound, but to an empty table holding only
        ' the four columns.
        If fieldGroupID > 0 Then
            'Get all the custom fields defined for this FieldGroupID
            sSQL = "SELECT * FROM CustomFields WHERE FieldGroupID = " & fieldGroupID & _
                   " ORDER BY SortOrder"
            objCommand.CommandText = sSQL
            objReader = objCommand.ExecuteReader
            While objReader.Read
                'Add a field into the dt DataTable for Display in the Grid
                sFieldType = objReader("FieldType") & ""
                iMaxLength = Val(objReader("MaxLength") & "")
                ' A null MaxLength reads as 0 and becomes 256, as does 500, while 40 stays 40.
                ' Only the "text" editor actually uses this value.
                If iMaxLength = 0 Or iMaxLength > 256 Then iMaxLength = 256 'Make sure we always have a MaxLength assigned
                dr = dt.NewRow
                dr("FieldID") = objReader("FieldID")
                dr("FieldName") = objReader("FieldName")
                dr("FieldType") = objReader("FieldType")
                ' Every value starts empty here; LoadCustomFieldValues fills in stored values
                ' afterwards.
                dr("FieldValue") = ""
                dt.Rows.Add(dr)
                'Add a repository item for each FieldType
                Select Case sFieldType
                    Case "text" 'Textboxes
                        riti = New RepositoryItemTextEdit
                        ' FieldID 12 produces the item name "ri12". The name is the only link
                        ' between an editor and its grid row.
                        riti.Name = "ri" & objReader("FieldID") 'This is how we find values later one
                        riti.MaxLength = iMaxLength
                        gcFields.RepositoryItems.Add(riti)
                    Case "bool" 'Checkboxes
                        ritb = New RepositoryItemCheckEdit
                        ritb.Name = "ri" & objReader("FieldID") 'This is how we find values later one
                        ritb.NullStyle = StyleIndeterminate.Unchecked
                        ' Check states are stored as the strings "True" and "False", matching the
                        ' string FieldValue column. SaveCustomFieldValues writes "False" for an
                        ' unset box.
                        ritb.ValueChecked = "True"
                        ritb.ValueUnchecked = "False"
                        gcFields.RepositoryItems.Add(ritb)
                    Case "date"
                        ritd = New RepositoryItemDateEdit
                        ritd.Name = "ri" & objReader("FieldID") 'This is how we find values later one
                        gcFields.RepositoryItems.Add(ritd)
                    Case "curr"
                        riti = New RepositoryItemTextEdit
                        riti.Name = "ri" & objReader("FieldID") 'This is how we find values late
                        riti.Mask.MaskType = MaskType.Numeric
                        ' Numeric mask with the "c" format, so the value is edited as currency in
                        ' the current culture.
                        riti.Mask.EditMask = "c"
                        gcFields.RepositoryItems.Add(riti)
                    Case "list"
                        ritl = New RepositoryItemComboBox
                        ritl.Name = "ri" & objReader("FieldID") 'This is how we find values later one
                        sListValues = objReader("ListValues") & ""
                        If Not sListValues = "" Then
                            ' ListValues are separated by semicolons, so "A;B;C" adds three
                            ' choices. An empty piece, as in "A;;B", becomes an empty choice.
                            sArray = sListValues.Split(";"c)
                            For Each sItem In sArray
                                ritl.Items.Add(sItem)
                            Next
                        End If
                        ' The text box is disabled, so the user can only pick one of the listed
                        ' items.
                        ritl.TextEditStyle = TextEditStyles.DisableTextEditor
                        gcFields.RepositoryItems.Add(ritl)
                End Select
            End While
            objReader.Close()
        End If

        gcFields.DataSource = dt

        objCommand.Dispose()
        objConnect.Close()
        objConnect.Dispose()

    End Sub

    ''' <summary>
    ''' Runs one scalar query per grid row to fetch that field's stored value for lDocID.
    ''' </summary>
    Public Sub LoadCustomFieldValues()
        Dim objConnect As New OleDb.OleDbConnection
        Dim objCommand As New OleDb.OleDbCommand
        Dim sSQL As String
        Dim dt As DataTable
        Dim dr As DataRow
        Dim fieldID As Integer
        Dim sFieldValue As String

        dt = gcFields.DataSource
        ' The grid is unbound while rows are edited and rebound at the end. If no table was bound
        ' yet, the method leaves before opening a connection.
        gcFields.DataSource = Nothing
        If dt Is Nothing Then Exit Sub

        objConnect.ConnectionString = DBConStr
        objConnect.Open()
        objCommand.Connection = objConnect

        For Each dr In dt.Rows
            fieldID = Val(dr("FieldID"))
            sSQL = "SELECT FieldValue FROM CustomFieldValues WHERE FieldID = " & fieldID & " AND DocID = " & lDocID
            objCommand.CommandText = sSQL
            ' ExecuteScalar gives Nothing when no row exists. Appending "" turns Nothing or DBNull
            ' into an empty string, so the row keeps its empty default.
            sFieldValue = objCommand.ExecuteScalar & ""
            If Not sFieldValue = "" Then
                dr("FieldValue") = sFieldValue
            End If
        Next

        gcFields.DataSource = dt

        objCommand.Dispose()
        objConnect.Close()
        objConnect.Dispose()

    End Sub

    ''' <summary>
    ''' Uses the caller's connection and transaction, so the delete and inserts commit or roll back
    ''' together with the rest of the document save. The command is not given a connection of its
    ''' own.
    ''' </summary>
    Public Sub SaveCustomFieldValues(con As OleDbConnection, trans As OleDbTransaction)
        Dim objCommand As New OleDb.OleDbCommand
        Dim dt As DataTable
        Dim dr As DataRow
        Dim fieldID As Integer
        Dim sFieldValue As String
        Dim sSQL As String

        dt = gcFields.DataSource
        If dt Is Nothing Then Exit Sub

        objCommand.Connection = con
        objCommand.Transaction = trans

        'Start with a clean slate...remove all values from this document
        sSQL = "DELETE FROM CustomFieldValues WHERE DocID = " & lDocID
        objCommand.CommandText = sSQL
        objCommand.ExecuteNonQuery()

        For Each dr In dt.Rows
            fieldID = Val(dr("FieldID") & "")
            sFieldValue = dr("FieldValue") & ""
            If dr("FieldType") = "date" Then
                If IsDate(sFieldValue) Then
                    ' A value that parses as a date is stored in the current culture's short date
                    ' format. Values that do not parse are stored as typed.
                    sFieldValue = DateValue(sFieldValue).ToShortDateString
                End If
            ElseIf dr("FieldType") = "curr" Then
                ' Only values whose leading number is above zero get currency formatting. Zero,
                ' negative or non-numeric text is stored unchanged.
                If Val(sFieldValue) > 0 Then
                    sFieldValue = Format(sFieldValue, "Currency")
                End If
            ElseIf dr("FieldType") = "bool" Then
                If String.IsNullOrEmpty(sFieldValue) Then
                    sFieldValue = "False"
                End If
            End If
            ' A 300-character value is cut to its first 255 characters before the insert.
            If sFieldValue.Length > 255 Then
                sFieldValue = sFieldValue.Substring(0, 255)
            End If
            ' FieldID and DocID are concatenated as numbers. The value itself is passed through
            ' the positional OleDb "?" placeholder.
            sSQL = "INSERT INTO CustomFieldValues ([FieldID], [DocID], [FieldValue]) VALUES (" & _
                   fieldID & ", " & _
                   lDocID & ", " & _
                   "?)"
            objCommand.CommandText = sSQL
            ' The command is reused on each pass, so the previous row's parameter must be removed
            ' or it would stay bound to the placeholder.
            objCommand.Parameters.Clear()
            objCommand.Parameters.AddWithValue("@FieldValue", sFieldValue)
            objCommand.ExecuteNonQuery()
        Next
        objCommand.Dispose()

    End Sub

    ''' <summary>
    ''' Loads the parties stored under DocID -1 for the given type, where 1 means grantors and 2
    ''' means grantees, into the matching party list editor.
    ''' </summary>
    Public Sub LoadEmptyParties(ptType As PartyType)
        Dim objConnect As New OleDb.OleDbConnection
        Dim objCommand As New OleDb.OleDbCommand
        Dim objReader As OleDb.OleDbDataReader
        Dim dt As DataTable
        Dim ple As PartyListEdit
        Dim dr As DataRow
        Dim sSQL As String

        objConnect.ConnectionString = DBConStr
        objConnect.Open()
        objCommand.Connection = objConnect
        If ptType = PartyType.GrantorType Then
            dtGrantors = New DataTable
            dt = dtGrantors
            sSQL = "SELECT * FROM Parties LEFT JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID " & _
                     "LEFT JOIN PT55PartyNames ON Parties.PartyID = PT55PartyNames.PartyID " & _
                     "WHERE PartyType = 1 AND DocID = -1"
            ple = Me.pleGrantors
        Else
            dtGrantees = New DataTable
            dt = dtGrantees
            sSQL = "SELECT * FROM Parties LEFT JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID " & _
                    "LEFT JOIN PT55PartyNames ON Parties.PartyID = PT55PartyNames.PartyID " & _
                    "WHERE PartyType = 2 AND DocID = -1"
            ple = Me.pleGrantees
        End If
        ' dt is taken from the table already bound to the editor, so rows go there rather than
        ' into the newly created field table. That bound table must already have every column
        ' assigned below, or the indexer throws.
        dt = ple.DataSource

        ' Existing rows are removed first, so the editor shows only the rows read by this query.
        dt.Rows.Clear()
        objCommand.CommandText = sSQL
        objReader = objCommand.ExecuteReader
        While objReader.Read
            dr = dt.NewRow
            dr("PartyID") = objReader("PartyID")
            dr("PartyName") = objReader("PartyName")
            dr("FirstName") = objReader("FirstName")
            dr("LastName") = objReader("LastName")
            dr("Address1") = objReader("Address1")
            dr("Address2") = objReader("Address2")
            dr("City") = objReader("City")
            dr("State") = objReader("State")
            dr("Zip") = objReader("Zip")
            dr("SortOrder") = objReader("SortOrder")
            dt.Rows.Add(dr)
        End While
        ple.DataSource = dt
        ' MoveFirst puts the editor on the first party once the rows are in place.
        ple.MoveFirst()

        objReader.Close()

        objCommand.Dispose()
        objConnect.Close()
        objConnect.Dispose()

    End Sub


    ''' <summary>
    ''' Same steps as LoadEmptyParties, except that the query selects the parties belonging to
    ''' lDocID.
    ''' </summary>
    Public Sub LoadParties(ptType As PartyType)
        Dim objConnect As New OleDb.OleDbConnection
        Dim objCommand As New OleDb.OleDbCommand
        Dim objReader As OleDb.OleDbDataReader
        Dim dt As DataTable
        Dim ple As PartyListEdit
        Dim dr As DataRow
        Dim sSQL As String

        objConnect.ConnectionString = DBConStr
        objConnect.Open()
        objCommand.Connection = objConnect
        If ptType = PartyType.GrantorType Then
            dtGrantors = New DataTable
            dt = dtGrantors
            sSQL = "SELECT * FROM Parties LEFT JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID " & _
                     "LEFT JOIN PT55PartyNames ON Parties.PartyID = PT55PartyNames.PartyID " & _
                     "WHERE PartyType = 1 AND DocID = " & lDocID
            ple = Me.pleGrantors
        Else
            dtGrantees = New DataTable
            dt = dtGrantees
            sSQL = "SELECT * FROM Parties LEFT JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID " & _
                    "LEFT JOIN PT55PartyNames ON Parties.PartyID = PT55PartyNames.PartyID " & _
                    "WHERE PartyType = 2 AND DocID = " & lDocID
            ple = Me.pleGrantees
        End If
        dt = ple.DataSource

        dt.Rows.Clear()
        objCommand.CommandText = sSQL
        objReader = objCommand.ExecuteReader
        While objReader.Read
            dr = dt.NewRow
            dr("PartyID") = objReader("PartyID")
            dr("PartyName") = objReader("PartyName")
            dr("FirstName") = objReader("FirstName")
            dr("LastName") = objReader("LastName")
            dr("Address1") = objReader("Address1")
            dr("Address2") = objReader("Address2")
            dr("City") = objReader("City")
            dr("State") = objReader("State")
            dr("Zip") = objReader("Zip")
            dr("SortOrder") = objReader("SortOrder")
            dt.Rows.Add(dr)
        End While
        ple.DataSource = dt
        ple.MoveFirst()

        objReader.Close()

        objCommand.Dispose()
        objConnect.Close()
        objConnect.Dispose()

    End Sub

    ''' <summary>
    ''' Rebuilds colClasses from the classes linked to this document, then calls DisplayClassList to
    ''' show them. SharedConnection must already be open. It is borrowed, so it is left open
    ''' afterwards.
    ''' </summary>
    Public Sub LoadDocClasses()
        Dim objCommand As New OleDbCommand
        Dim objReader As OleDbDataReader
        Dim sSQL As String
        Dim uDocClass As EnumsAndStructs.ClassInfo

        colClasses = New Collection

        sSQL = "SELECT Classes.* FROM DocClasses INNER JOIN Classes ON Classes.ClassID = DocClasses.ClassID " & _
            "WHERE DocID = " & lDocID

        objCommand.Connection = SharedConnection
        objCommand.CommandText = sSQL
        objReader = objCommand.ExecuteReader

        While objReader.Read
            uDocClass = New EnumsAndStructs.ClassInfo
            uDocClass.ClassID = objReader("ClassID")
            uDocClass.ClassName = objReader("ClassName")
            colClasses.Add(uDocClass)
        End While

        objReader.Close()
        objCommand.Dispose()

        DisplayClassList()

    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' The "F5" command switches to the main tab. Any other command string is ignored.
    ''' </summary>
    Public Sub toolcode(ByVal command As String)
        Select Case command
            Case "F5"
                tabSections.SelectedTabPage = tabMain
        End Select
    End Sub

#End Region

End Class

End Namespace
