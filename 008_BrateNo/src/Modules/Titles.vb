Imports System.Data
Imports System.Data.OleDb
Imports System.Reflection

' The titles module: the lookup values of vehicle and watercraft titles (body types, brands,
' colors, makes, models, odometer flags) that the title form lists and the lookup editors keep, on
' the program's database.
Namespace CSA.Titles

    ''' <summary>The title module's connection to the database the program is logged in to.</summary>
    Public NotInheritable Class DataManager
        ''' <summary>
        ''' This stays empty until InitializeConnection runs. Until then every connection uses
        ''' modMain.DBConStr.
        ''' </summary>
        Private Shared _connectionString As String

        Public Shared ReadOnly Property ConnectionInitialized As Boolean
            Get
                Return Not String.IsNullOrEmpty(_connectionString)
            End Get
        End Property

        Public Shared Sub InitializeConnection(ByVal server As String, ByVal database As String)
            ' The builder quotes any server or database name that needs it, so the parts can be
            ' set one at a time. The SQLOLEDB provider with SSPI logs in under the current Windows
            ' account rather than with a user name and password.
            Dim ole As New System.Data.Common.DbConnectionStringBuilder
            ole("Provider") = "SQLOLEDB"
            ole("Data Source") = server
            ole("Initial Catalog") = database
            ole("Integrated Security") = "SSPI"
            _connectionString = ole.ConnectionString
        End Sub

        Friend Shared Function OpenConnection() As OleDbConnection
            ' The connection comes back already open. Every caller wraps it in Using so that it
            ' closes after one command or reader.
            Dim cn As New OleDbConnection(If(ConnectionInitialized, _connectionString, modMain.DBConStr))
            cn.Open()
            Return cn
        End Function
    End Class

    Namespace Options
        ''' <summary>The titles options, each kept under "Titles" and its name (as BrateNo.Common.Keys.TitlesOptionKeys names them).</summary>
        Public Module Keys
            Public Const AllowFutureDates As String = "TitlesAllowFutureDates"
            Public Const ApplicationPrinter As String = "TitlesApplicationPrinter"
            Public Const AutoNumberFormat As String = "TitlesAutoNumberFormat"
            Public Const AutoReleaseLiens As String = "TitlesAutoReleaseLiens"
            Public Const CopyReturnFrom As String = "TitlesCopyReturnFrom"
            Public Const CreateDocumentWhenDirectIndexing As String = "TitlesCreateDocumentWhenDirectIndexing"
            Public Const CreateTerminationOnRelease As String = "TitlesCreateTerminationOnRelease"
            Public Const DefaultCheckSameAsOwner As String = "TitlesDefaultCheckSameAsOwner"
            Public Const DefaultPages As String = "TitlesDefaultPages"
            Public Const DefaultPrintReceipt As String = "TitlesDefaultPrintReceipt"
            Public Const ExportDestination As String = "TitlesExportDestination"
            Public Const FTPDirectory As String = "TitlesFTPDirectory"
            Public Const FTPPassword As String = "TitlesFTPPassword"
            Public Const FTPServer As String = "TitlesFTPServer"
            Public Const FTPUsername As String = "TitlesFTPUsername"
            Public Const IndexLienDocument As String = "TitlesIndexLienDocument"
            Public Const IndexPriorTitle As String = "TitlesIndexPriorTitle"
            Public Const LienLine1Format As String = "TitlesLienLine1Format"
            Public Const LienLine2Format As String = "TitlesLienLine2Format"
            Public Const LienLine3Format As String = "TitlesLienLine3Format"
            Public Const LienLine4Format As String = "TitlesLienLine4Format"
            Public Const NextAutoNumber As String = "TitlesNextAutoNumber"
            Public Const PrintLabelsForOldTitles As String = "TitlesPrintLabelsForOldTitles"
            Public Const RecordLienHolderAsDebtor As String = "TitlesRecordLienHolderAsDebtor"
            Public Const RecordSalesTaxAsFileNumber As String = "TitlesRecordSalesTaxAsFileNumber"
            Public Const RecordSellerAsGrantor As String = "TitlesRecordSellerAsGrantor"
            Public Const RecordedCashDrawer As String = "TitlesRecordedCashDrawer"
            Public Const RecordedGrantorName As String = "TitlesRecordedGrantorName"
            Public Const RecordedLienDepartment As String = "TitlesRecordedLienDepartment"
            Public Const RecordedLienDocType As String = "TitlesRecordedLienDocType"
            Public Const RecordedTitleDepartment As String = "TitlesRecordedTitleDepartment"
            Public Const RecordedTitleDocType As String = "TitlesRecordedTitleDocType"
            Public Const RequireBody As String = "TitlesRequireBody"
            Public Const RequireIssueDate As String = "TitlesRequireIssueDate"
            Public Const RequireMake As String = "TitlesRequireMake"
            Public Const RequireOdometerFlag As String = "TitlesRequireOdometerFlag"
            Public Const RequireOdometerReading As String = "TitlesRequireOdometerReading"
            Public Const RequirePriorTitleNumber As String = "TitlesRequirePriorTitleNumber"
            Public Const RequirePurchaseDateTimeFrame As String = "TitlesRequirePurchaseDateTimeFrame"
            Public Const RequireSeller As String = "TitlesRequireSeller"
            Public Const RequireUsedPriorState As String = "TitlesRequireUsedPriorState"
            Public Const RequireVehicleYear As String = "TitlesRequireVehicleYear"
            Public Const RequireVesselLength As String = "TitlesRequireVesselLength"
            Public Const RequireVin As String = "TitlesRequireVin"
            Public Const TerminationDocType As String = "TitlesTerminationDocType"
            Public Const TitlePrintCopies As String = "TitlesTitlePrintCopies"
            Public Const TitlePrinter As String = "TitlesTitlePrinter"
            Public Const TransferOwnerAsSeller As String = "TitlesTransferOwnerAsSeller"
            Public Const UsedTitlePriorState As String = "TitlesUsedTitlePriorState"
            Public Const WarnHINLessThan12Characters As String = "TitlesWarnHINLessThan12Characters"
            Public Const WarnOdometerLessOnTransfer As String = "TitlesWarnOdometerLessOnTransfer"
            Public Const WarnPurchaseDateIsOld As String = "TitlesWarnPurchaseDateIsOld"
            Public Const WarnPurchaseDateMonths As String = "TitlesWarnPurchaseDateMonths"
            Public Const WatercraftAlpha As String = "TitlesWatercraftAlpha"
        End Module
    End Namespace

    Namespace Domain

        ''' <summary>The user the titles module records its changes under.</summary>
        Public Class BrateNoUser
            Public Sub New(ByVal userName As String, ByVal userId As Integer, ByVal fullName As String, ByVal department As String, ByVal departmentId As Integer, ByVal cashDrawerId As Integer)
                Me.UserName = userName
                Me.UserID = userId
                Me.FullName = fullName
                Me.Department = department
                Me.DepartmentID = departmentId
                Me.CashDrawerID = cashDrawerId
            End Sub

            Public ReadOnly Property UserName As String
            Public ReadOnly Property UserID As Integer
            Public ReadOnly Property FullName As String
            Public ReadOnly Property Department As String
            Public ReadOnly Property DepartmentID As Integer
            Public ReadOnly Property CashDrawerID As Integer
        End Class

        Public NotInheritable Class EventManager
            Public Shared Property CurrentUser As BrateNoUser
        End Class

        ''' <summary>The kind of title: a regular (automobile) title or a watercraft title.</summary>
        Public Enum TitleTypes
            ''' <summary>
            ''' Automobile is another name for the value of Regular, not a third kind. Comparisons
            ''' treat the two as equal, and converting the value to text may show either name.
            ''' </summary>
            Regular
            Automobile = Regular
            Watercraft
        End Enum

        ''' <summary>Where a title or lien stands against what is stored (a title as read or saved is Unchanged, which the title form also calls Clean; a new one is Added, which it also calls New).</summary>
        Public Enum DomainObjectStates
            [New]
            ''' <summary>
            ''' Added and New share one value, as do Unchanged and Clean. Code testing the state
            ''' sees no difference between them.
            ''' </summary>
            Added = [New]
            NewReadOnly
            Clean
            Unchanged = Clean
            Dirty
            [ReadOnly]
            Detached
            Terminated
        End Enum

        ''' <summary>
        ''' Each member keys one cached list of active values in ActiveLookups. Each member should
        ''' therefore belong to only one repository and its item type.
        ''' </summary>
        Public Enum LookupType
            TitleBodies
            TitleBrands
            TitleColors
            TitleMakes
            TitleModels
            TitleOdometerFlags
        End Enum

        ''' <summary>A coded lookup value; the combos show it as "code - name", a blank entry as nothing.</summary>
        Public MustInherit Class TitleLookup
            Public Property ID As Integer
            Public Property Code As String
            Public Property Name As String
            Public Property Active As Boolean?

            Public ReadOnly Property CodeNameCombo As String
                Get
                    ' Without a code, the name is shown alone, and a null name shows as an empty
                    ' string. With Code "S" and Name "Sedan" the text is "S - Sedan".
                    If String.IsNullOrEmpty(Code) Then Return If(Name, "")
                    Return Code & " - " & Name
                End Get
            End Property
        End Class

        Public Class TitleBodyType
            Inherits TitleLookup
            ''' <summary>
            ''' This column exists only on body types, so the body repository is the only one that
            ''' lists UseVINCheck.
            ''' </summary>
            Public Property UseVINCheck As Boolean?
        End Class

        Public Class TitleColor
            Inherits TitleLookup
        End Class

        Public Class TitleMake
            Inherits TitleLookup
        End Class

        Public Class TitleModel
            Inherits TitleLookup
        End Class

        Public Class TitleOdometerFlag
            Inherits TitleLookup
        End Class

        ''' <summary>
        ''' Brands do not inherit TitleLookup because their Code is a number and their Alpha carries
        ''' the text code. The repository reaches the properties by name, so it needs no shared
        ''' base.
        ''' </summary>
        Public Class TitleBrand
            Public Property ID As Integer
            Public Property Code As Integer
            Public Property Alpha As String
            Public Property Name As String
            Public Property Active As Boolean?

            Public ReadOnly Property AlphaNameCombo As String
                Get
                    ' Unlike CodeNameCombo, this returns Name unchanged, so a null name stays null
                    ' rather than becoming an empty string.
                    If String.IsNullOrEmpty(Alpha) Then Return Name
                    Return Alpha & " - " & Name
                End Get
            End Property
        End Class

        ''' <summary>A value of a watercraft list; its code (one digit, as the title keeps it) is its place in the list.</summary>
        Public Class WatercraftLookup
            Inherits TitleLookup
        End Class

        Public Class ProtectedVin
            Public Property ProtectedVinID As Integer
            Public Property VIN As String
            Public Property StartDate As Date?
            Public Property ExpirationDate As Date?
            Public Property Reason As String
            Public Property UserID As Integer
            Public Property DateStamp As Date?
        End Class

    End Namespace

    Namespace Data

        Public Class Repository
            ''' <summary>
            ''' The column names must match both the table's columns and the item type's property
            ''' names. The ID column is added by the repository and must not be listed.
            ''' </summary>
            Public ReadOnly Property BodyTypes As New LookupRepository(Of Domain.TitleBodyType)("TitleBodyTypes", Domain.LookupType.TitleBodies, "Code", "Name", "Active", "UseVINCheck")
            Public ReadOnly Property Brands As New LookupRepository(Of Domain.TitleBrand)("TitleBrands", Domain.LookupType.TitleBrands, "Code", "Alpha", "Name", "Active")
            Public ReadOnly Property Colors As New LookupRepository(Of Domain.TitleColor)("TitleColors", Domain.LookupType.TitleColors, "Code", "Name", "Active")
            Public ReadOnly Property Makes As New LookupRepository(Of Domain.TitleMake)("TitleMakes", Domain.LookupType.TitleMakes, "Code", "Name", "Active")
            Public ReadOnly Property Models As New LookupRepository(Of Domain.TitleModel)("TitleModels", Domain.LookupType.TitleModels, "Code", "Name", "Active")
            Public ReadOnly Property ProtectedVinProvider As New ProtectedVinProvider
            Public ReadOnly Property TitlesReports As New TitlesReports
            ''' <summary>
            ''' These lists are built in memory, not read from the database, so the lookup editors
            ''' cannot change them.
            ''' </summary>
            Public ReadOnly Property Watercraft As New WatercraftLookups
            Public ReadOnly Property OdometerFlags As New LookupRepository(Of Domain.TitleOdometerFlag)("TitleOdometerFlags", Domain.LookupType.TitleOdometerFlags, "Code", "Name", "Active")
        End Class

        ''' <summary>The title form's watercraft lists: vessel type, hull material, propulsion and engine fuel.</summary>
        Public Class WatercraftLookups
            ''' <summary>
            ''' Codes follow the list order, from "1" for Open to "9" for Other. Inserting or
            ''' reordering an entry shifts the codes of those after it, and a tenth entry would get
            ''' the two-digit code "10".
            ''' </summary>
            Public ReadOnly Property Vessels As List(Of Domain.WatercraftLookup) = Make("Open", "Cabin", "Houseboat", "Personal Watercraft", "Pontoon", "Sail", "Canoe/Kayak", "Inflatable", "Other")
            Public ReadOnly Property Hulls As List(Of Domain.WatercraftLookup) = Make("Wood", "Fiberglass", "Aluminum", "Steel", "Plastic", "Rubber/Vinyl", "Other")
            Public ReadOnly Property Propulsions As List(Of Domain.WatercraftLookup) = Make("Outboard", "Inboard", "Inboard/Outboard", "Jet", "Sail", "Manual", "Other")
            Public ReadOnly Property Engines As List(Of Domain.WatercraftLookup) = Make("Gasoline", "Diesel", "Electric", "Other")

            Private Shared Function Make(ByVal ParamArray names As String()) As List(Of Domain.WatercraftLookup)
                ' The Select overload passes each name's zero-based index, which is why one is
                ' added to get a code starting at 1.
                Return names.Select(Function(n, i) New Domain.WatercraftLookup With {.Code = CStr(i + 1), .Name = n, .Active = True}).ToList()
            End Function
        End Class

        ''' <summary>The data of the titles reports.</summary>
        Public Class TitlesReports
            ''' <summary>The titles issued in the date range (either end open when not given), by number: the dealer's title index.</summary>
            Public Function GetDealerReport(ByVal fromDate As Date?, ByVal toDate As Date?) As DataTable
                Dim sql = "SELECT Number, Make1, VIN, Year, Body, IssueDate, OwnerName FROM Titles WHERE (? IS NULL OR IssueDate >= ?) AND (? IS NULL OR IssueDate < ?) ORDER BY Number"
                Dim table As New DataTable("Titles")
                Using cn = DataManager.OpenConnection(), cmd As New OleDbCommand(sql, cn)
                    ' The end date is moved to midnight of the next day and compared with "<". An
                    ' end date with any time of day therefore still takes in the whole of that
                    ' day.
                    Dim fromValue As Object = If(fromDate.HasValue, CObj(fromDate.Value.Date), DBNull.Value)
                    Dim toValue As Object = If(toDate.HasValue, CObj(toDate.Value.Date.AddDays(1)), DBNull.Value)
                    ' OLE DB placeholders are positional, and each bound is used twice in the SQL:
                    ' once for the null test and once for the comparison. So each value is bound
                    ' twice, in the same order.
                    For Each value In {fromValue, fromValue, toValue, toValue}
                        cmd.Parameters.AddWithValue("?", value)
                    Next
                    Using adapter As New OleDbDataAdapter(cmd)
                        adapter.Fill(table)
                    End Using
                End Using
                Return table
            End Function

            ''' <summary>The cancelled titles, by number: when and why each was cancelled.</summary>
            Public Function GetCancelledTitles() As DataTable
                Dim table As New DataTable("Titles")
                ' The report reads the columns by their aliases, CanceledDate, Make and
                ' Description. Renaming an alias changes the table that the report receives.
                Using cn = DataManager.OpenConnection(), cmd As New OleDbCommand("SELECT Number, CancelledDateTime AS CanceledDate, Make1 AS Make, VIN, CancelledDescription AS Description, Year FROM Titles WHERE Cancelled = 1 ORDER BY Number", cn)
                    Using adapter As New OleDbDataAdapter(cmd)
                        adapter.Fill(table)
                    End Using
                End Using
                Return table
            End Function
        End Class

        ''' <summary>VINs flagged as protected: a title with one needs leave to change it while the flag is in force.</summary>
        Public Class ProtectedVinProvider

            ''' <summary>The reasons of the flags in force today for the VIN, one a line; empty when none is.</summary>
            Public Function GetReason(ByVal vin As String) As String
                Dim reasons As New List(Of String)
                Using cn = DataManager.OpenConnection(), cmd As New OleDbCommand("SELECT Reason FROM ProtectedVins WHERE VIN = ? AND (StartDate IS NULL OR StartDate <= ?) AND (ExpirationDate IS NULL OR ExpirationDate >= ?) ORDER BY StartDate", cn)
                    ' Appending an empty string turns a null VIN into an empty one, which then
                    ' matches no flagged VIN.
                    cmd.Parameters.AddWithValue("?", vin & "")
                    ' The start is compared with the current time but the expiration with today's
                    ' date at midnight. A flag whose expiration date is today is therefore still
                    ' in force for the whole of the day.
                    cmd.Parameters.AddWithValue("?", Now)
                    cmd.Parameters.AddWithValue("?", Today)
                    Using dr = cmd.ExecuteReader()
                        While dr.Read()
                            ' Concatenating with an empty string turns a DBNull reason into an
                            ' empty line rather than failing.
                            reasons.Add(dr("Reason") & "")
                        End While
                    End Using
                End Using
                Return String.Join(Environment.NewLine, reasons)
            End Function

            ''' <summary>The protected VINs by VIN; those past their expiration only when asked for.</summary>
            Public Function GetAll(ByVal includeExpired As Boolean) As List(Of Domain.ProtectedVin)
                Dim vins As New List(Of Domain.ProtectedVin)
                ' The first parameter lets one query serve both cases: binding 1 makes the first
                ' condition true for every row, while 0 leaves only the unexpired flags.
                Using cn = DataManager.OpenConnection(), cmd As New OleDbCommand("SELECT * FROM ProtectedVins WHERE ? = 1 OR ExpirationDate IS NULL OR ExpirationDate >= ? ORDER BY VIN, StartDate", cn)
                    cmd.Parameters.AddWithValue("?", If(includeExpired, 1, 0))
                    cmd.Parameters.AddWithValue("?", Today)
                    Using dr = cmd.ExecuteReader()
                        While dr.Read()
                            ' The nullable columns are tested for DBNull before conversion. A
                            ' missing UserID becomes 0, while missing dates stay null.
                            vins.Add(New Domain.ProtectedVin With {.ProtectedVinID = CInt(dr("ProtectedVinID")), .VIN = dr("VIN") & "", .Reason = dr("Reason") & "",
                                .StartDate = If(IsDBNull(dr("StartDate")), Nothing, CType(CDate(dr("StartDate")), Date?)),
                                .ExpirationDate = If(IsDBNull(dr("ExpirationDate")), Nothing, CType(CDate(dr("ExpirationDate")), Date?)),
                                .UserID = If(IsDBNull(dr("UserID")), 0, CInt(dr("UserID"))),
                                .DateStamp = If(IsDBNull(dr("DateStamp")), Nothing, CType(CDate(dr("DateStamp")), Date?))})
                        End While
                    End Using
                End Using
                Return vins
            End Function

            Public Sub Add(ByVal vin As Domain.ProtectedVin)
                Using cn = DataManager.OpenConnection(), cmd As New OleDbCommand("INSERT INTO ProtectedVins (VIN, StartDate, ExpirationDate, Reason, UserID, DateStamp) VALUES (?, ?, ?, ?, ?, ?)", cn)
                    ' The values bind in the order of the column list, so AddValues and this
                    ' INSERT must list the same fields in the same sequence.
                    AddValues(cmd, vin)
                    cmd.ExecuteNonQuery()
                    ' The parameters are cleared because the SELECT that follows has no
                    ' placeholders. It runs on the same open connection.
                    cmd.Parameters.Clear()
                    cmd.CommandText = "SELECT MAX(ProtectedVinID) FROM ProtectedVins"
                    ' The highest ID in the table is taken as the new row's ID and written back
                    ' onto the caller's object.
                    vin.ProtectedVinID = CInt(cmd.ExecuteScalar())
                End Using
            End Sub

            Public Sub Update(ByVal vin As Domain.ProtectedVin)
                Using cn = DataManager.OpenConnection(), cmd As New OleDbCommand("UPDATE ProtectedVins SET VIN = ?, StartDate = ?, ExpirationDate = ?, Reason = ?, UserID = ?, DateStamp = ? WHERE ProtectedVinID = ?", cn)
                    AddValues(cmd, vin)
                    ' The ID binds last because its placeholder in the WHERE clause comes after
                    ' the six SET placeholders.
                    cmd.Parameters.AddWithValue("?", vin.ProtectedVinID)
                    cmd.ExecuteNonQuery()
                End Using
            End Sub

            Private Shared Sub AddValues(ByVal cmd As OleDbCommand, ByVal vin As Domain.ProtectedVin)
                For Each value As Object In New Object() {vin.VIN, vin.StartDate, vin.ExpirationDate, vin.Reason, vin.UserID, vin.DateStamp}
                    ' A Date? without a value boxes to Nothing, as does a null string; both are
                    ' written as DBNull. UserID is an Integer, so 0 is stored as 0 rather than as
                    ' null.
                    cmd.Parameters.AddWithValue("?", If(value, DBNull.Value))
                Next
            End Sub
        End Class

        ''' <summary>The active values of each lookup, read once and kept until changed.</summary>
        Public NotInheritable Class ActiveLookups
            ''' <summary>
            ''' Values are kept as Object because each entry is a List of a different item type.
            ''' GetAllActive casts the entry back to its list type. All access to the dictionary
            ''' locks on it.
            ''' </summary>
            Friend Shared ReadOnly Values As New Dictionary(Of Domain.LookupType, Object)

            Public Shared Sub Refresh(ByVal type As Domain.LookupType)
                SyncLock Values
                    ' Removing the entry is enough: the next GetAllActive for this type reads the
                    ' table again. A type with no entry is ignored.
                    Values.Remove(type)
                End SyncLock
            End Sub
        End Class

        ''' <summary>
        ''' One lookup table (ID plus the named columns, each a property of the same name). The active
        ''' values are read once and kept until the table is changed or UpdateTitlesLookups drops them.
        ''' </summary>
        Public Class LookupRepository(Of T As New)
            Private ReadOnly _table As String
            Private ReadOnly _type As Domain.LookupType
            ''' <summary>
            ''' These names serve as the SQL column names and, through reflection, as the property
            ''' names of T.
            ''' </summary>
            Private ReadOnly _columns As String()

            Public Sub New(ByVal table As String, ByVal type As Domain.LookupType, ByVal ParamArray columns As String())
                _table = table
                _type = type
                _columns = columns
            End Sub

            Public Function GetAll() As IEnumerable(Of T)
                ' GetAll reads the table every time, including inactive rows, and bypasses the
                ' cache.
                Return Read("SELECT * FROM " & _table & " ORDER BY Name")
            End Function

            Public Function GetAllActive() As IEnumerable(Of T)
                SyncLock ActiveLookups.Values
                    If Not ActiveLookups.Values.ContainsKey(_type) Then ActiveLookups.Values(_type) = Read("SELECT * FROM " & _table & " WHERE Active = 1 ORDER BY Name")
                    ' ToList returns a copy, so a caller that adds to or removes from its list
                    ' leaves the cached values unchanged.
                    Return CType(ActiveLookups.Values(_type), List(Of T)).ToList()
                End SyncLock
            End Function

            Public Sub AddNew(ByVal item As T)
                ' The table and column names are joined into the SQL text, while only the values
                ' go in as parameters. For colors the command is "INSERT INTO TitleColors (Code,
                ' Name, Active) VALUES (?, ?, ?)".
                Using cn = DataManager.OpenConnection(), cmd As New OleDbCommand("INSERT INTO " & _table & " (" & String.Join(", ", _columns) & ") VALUES (" & String.Join(", ", _columns.Select(Function(c) "?")) & ")", cn)
                    AddValues(cmd, item)
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                    cmd.CommandText = "SELECT MAX(ID) FROM " & _table
                    ' The highest ID is read back and set on the item through reflection, so T
                    ' must have a settable ID property that takes an Integer.
                    GetType(T).GetProperty("ID").SetValue(item, CInt(cmd.ExecuteScalar()))
                End Using
                ' The cache is dropped after a change so the forms list the new value on their
                ' next load.
                ActiveLookups.Refresh(_type)
            End Sub

            Public Sub Update(ByVal item As T)
                ' For colors the command is "UPDATE TitleColors SET Code = ?, Name = ?, Active = ?
                ' WHERE ID = ?". The ID is bound after the column values to match the order of the
                ' placeholders.
                Using cn = DataManager.OpenConnection(), cmd As New OleDbCommand("UPDATE " & _table & " SET " & String.Join(", ", _columns.Select(Function(c) c & " = ?")) & " WHERE ID = ?", cn)
                    AddValues(cmd, item)
                    cmd.Parameters.AddWithValue("?", GetType(T).GetProperty("ID").GetValue(item))
                    cmd.ExecuteNonQuery()
                End Using
                ActiveLookups.Refresh(_type)
            End Sub

            Private Sub AddValues(ByVal cmd As OleDbCommand, ByVal item As T)
                For Each column In _columns
                    ' Null property values, including a Boolean? without a value, are written as
                    ' DBNull.
                    cmd.Parameters.AddWithValue("?", If(GetType(T).GetProperty(column).GetValue(item), DBNull.Value))
                Next
            End Sub

            Private Function Read(ByVal sql As String) As List(Of T)
                Dim items As New List(Of T)
                Using cn = DataManager.OpenConnection(), cmd As New OleDbCommand(sql, cn), dr = cmd.ExecuteReader()
                    While dr.Read()
                        Dim item As New T
                        ' ID is read along with the listed columns. Every one of these names must
                        ' be a column of the SELECT * result and a property of T.
                        For Each column In _columns.Concat({"ID"})
                            Dim prop As PropertyInfo = GetType(T).GetProperty(column)
                            Dim value = dr(column)
                            ' A DBNull column leaves the property at its default, which is Nothing
                            ' for the nullable ones.
                            If Not IsDBNull(value) Then
                                ' Convert.ChangeType cannot target a Nullable type, so the
                                ' underlying type is used instead. For example, Active, a
                                ' Boolean?, gets the column value converted to Boolean.
                                Dim target = If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType)
                                prop.SetValue(item, Convert.ChangeType(value, target))
                            End If
                        Next
                        items.Add(item)
                    End While
                End Using
                Return items
            End Function
        End Class

    End Namespace

End Namespace

Namespace BrateNo
    Public Module TitlesLookups
        ''' <summary>Makes the title forms read the changed lookup values again when they next load them.</summary>
        Public Sub UpdateTitlesLookups(ByVal lookup As CSA.Titles.Domain.LookupType)
            ' The refresh only drops the cached list. The table is read again the next time a form
            ' asks for its active values.
            CSA.Titles.Data.ActiveLookups.Refresh(lookup)
        End Sub
    End Module
End Namespace
