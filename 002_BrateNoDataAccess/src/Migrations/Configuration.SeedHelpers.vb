' Private helpers of the Entity Framework migrations configuration that prepare seed data. Two of
' them fill a MenuItemEntity from an en.MenuItems value: one sets the security key, module key,
' office state and lookup text through a long chain of comparisons, and the other picks
' MenuItemTypeID by searching the enum member's name for keywords. They write separate fields, so
' they can be called on the same entity in either order. One helper runs a raw SQL update against
' the customers table, and two read template text files from a Data folder beside the executing
' assembly, returning an empty string when the file cannot be read.
Imports BrateNo.Common
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Entities.Legacy
Imports BrateNo.Common.Entities.OfficeTrack
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.MetadataDictionary
Imports BrateNo.Common.Serialization
Imports BrateNo.Common.POCO.Vision
Imports BrateNo.Common.POCO.PriteVik
Imports BrateNo.DataAccess.Cache
Imports BrateNo.DataAccess.Data
Imports BrateNo.DataAccess.Migrations
Imports ee = BrateNo.Common.Entities
Imports en = BrateNo.Common.Enums
Imports p = BrateNo.Common.POCO
Imports System.Security.Cryptography
Imports System.IO
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.SqlServer
Imports PasswordGenerator
Imports BrateNo.Common.Entities.Torrens
Imports ef = System.Data.Entity

Namespace Migrations
	Partial Public NotInheritable Class Configuration
		Inherits DbMigrationsConfiguration(Of BrateNoDataContext)



#Region "Private Methods"

		''' <summary>
		''' Sets the menu item's access metadata from the menu entry it represents. The result
		''' depends only on item. No database or context is touched: the entity is changed in place
		''' and is neither added nor saved here.
		''' </summary>
		Private Sub _SetMenuItemExtendedProperties(ByVal menuItem As ee.MenuItemEntity, ByVal item As en.MenuItems)
			' All four strings are cleared before the chain runs. An item that matches no branch
			' therefore ends with four empty values, and an entity reused for a different item
			' keeps no keys from its previous one. Most branches set only SecurityKey and leave
			' the other three empty.
			menuItem.LookupDisplayText = String.Empty
			menuItem.OfficeState = String.Empty
			menuItem.SecurityKey = String.Empty
			menuItem.ModuleKey = String.Empty

			' The If/ElseIf chain stops at the first matching branch. Many items share one key:
			' Manage_Lien_Access, Manage_Lien_Entry and Manage_CustomerLienSearch all get
			' ml_access, and so does Manage_License_AddMarriage further down. A key alone
			' therefore does not identify a single menu item.
			If item = en.MenuItems.Manage_Batch Then
				'Manage >> Accounting (formerly, Manage Batch)
				menuItem.SecurityKey = "util_batch"
			ElseIf item = en.MenuItems.Manage_Return Then
				'Manage >> Produce Return
				menuItem.SecurityKey = "util_return"
			ElseIf item = en.MenuItems.Manage_ReceiveCopiesOfDoc Then
				'Manage >> Index Copy
				menuItem.SecurityKey = "rec_add"
			ElseIf item = en.MenuItems.Configure_Manage_TitleOptions Then
				'Configure >> Manage Document Types
				menuItem.SecurityKey = "manage_booktypes"
			ElseIf item = en.MenuItems.Configure_Manage_CitySubs Then
				'Configure >> City Abbreviation
				menuItem.SecurityKey = "manage_city_subs"
			ElseIf item = en.MenuItems.Configure_Manage_Grantor_Mapping Then
				'Configure >> Party Type Lookup
				menuItem.SecurityKey = "manage_partylookup"

			ElseIf item = en.MenuItems.Report_FNRReport Then
				'Report >> F,N,R Report
				menuItem.SecurityKey = "rep_fnr"
			ElseIf item = en.MenuItems.Report_LienSearch Then
				'Report >> Lien Search Report
				menuItem.SecurityKey = "rep_lien_search"
			ElseIf item = en.MenuItems.Report_ReTransferCodesReport Then
				'Report >> RE-74 Code Report
				menuItem.SecurityKey = "rep_re_transfer"

			ElseIf item = en.MenuItems.Task_Options Then
				'Tools >> Options
				menuItem.SecurityKey = "x_options"
			ElseIf item = en.MenuItems.Manage_Lien_Access OrElse
			   item = en.MenuItems.Manage_Lien_Entry _
			   OrElse item = en.MenuItems.Manage_CustomerLienSearch Then
				'Lien Search >> Search
				menuItem.SecurityKey = "ml_access"
			ElseIf item = en.MenuItems.Manage_Lien_EditLienSettings Then
				'Lien Search >> Edit Settings
				menuItem.SecurityKey = "ml_edit_settings"
			ElseIf item = en.MenuItems.Manage_DirectIndexing Then
				'Manage >> Direct Indexing
				menuItem.SecurityKey = "direct_indexing"
			ElseIf item = en.MenuItems.Manage_Torrens_FullEnabled OrElse
			   item = en.MenuItems.Manage_Torrens_LimitedEnabled Then
				'Torrens Recording >> Re-Issue
				menuItem.SecurityKey = "tl_add"
			ElseIf item = en.MenuItems.Manage_Lien_Edit_AddLicense Then
				'Lien Search >> Add license
				menuItem.SecurityKey = "ml_add_license"
			ElseIf item = en.MenuItems.Manage_Torrens_AddTorrens Then
				'Torrens Recording >> Add Record
				menuItem.SecurityKey = "at_add_torrens"
			ElseIf item = en.MenuItems.Manage_BirthDeath_Production_Copies OrElse
			   item = en.MenuItems.Manage_BirthDeath_Output_Copies Then
				'Vital Records >> Print Copies
				menuItem.SecurityKey = "birthdeath_override_copies"

			ElseIf item = en.MenuItems.Manage_Torrens_ClerkIndexing_AddReport OrElse
			   item = en.MenuItems.Manage_RealEstate_ClerkIndexing_AddReport OrElse
			   item = en.MenuItems.Report_Torrens_ClerkIndexing OrElse
			   item = en.MenuItems.Report_RealEstate_ClerkIndexing Then
				'Re-Issue >> Clerk Indexing
				menuItem.SecurityKey = "tl_access"
			ElseIf item = en.MenuItems.Manage_RealEstate_Add Then
				'Manage >> Add Record
				menuItem.SecurityKey = "rec_access"
			ElseIf item = en.MenuItems.Manage_RealEstate_Edit_Institutions Then
				'Configure >> Manage Source
				menuItem.SecurityKey = "manage_inst"
			ElseIf item = en.MenuItems.Configure_GIS_Map_Settings Then
				'Configure >> GIS Settings
				menuItem.SecurityKey = "x_manage"
			ElseIf item = en.MenuItems.Manage_RealEstate_Change_CodeDefinitions Then
				'Manage >> Modify Record
				menuItem.SecurityKey = "rec_mod_cd"
			ElseIf item = en.MenuItems.Manage_Lien_Edit_AddCustomer Then
				'Lien Search >> Add Customer Access
				menuItem.SecurityKey = "cust_access"
			ElseIf item = en.MenuItems.Configure_PublicAccessLookup Then
				'Add Public Access to Lookup - not currently active
				menuItem.SecurityKey = "x_manage"
			ElseIf item = en.MenuItems.Manage_BirthDeath_AddCitations Then
				'Add Birth/Death Citation
				menuItem.SecurityKey = "x_manage"
			ElseIf item = en.MenuItems.Manage_Torrens_Edit_VerifyDocument Then
				'Verify Parties and Pages
				menuItem.SecurityKey = "x_manage"
			ElseIf item = en.MenuItems.Manage_Torrens_AddAmmendment Then
				'Add Amendment to Existing Document
				menuItem.SecurityKey = "x_manage"
			ElseIf item = en.MenuItems.Task_EditOrganizationSettings Then
				'Tools >> Organization Settings
				menuItem.SecurityKey = "ws_options"
			ElseIf item = en.MenuItems.Task_ManageUsers_Collector Then
				'Tools >> Manage Users
				menuItem.SecurityKey = "x_userman"

			ElseIf item = en.MenuItems.Report_RealEstateReceiptReport Then
				'Report >> Recording Receipt Report
				menuItem.SecurityKey = "rep_receipt"
			ElseIf item = en.MenuItems.Report_RealEstateIndexReport Then
				'Report >> Recording Index Report
				menuItem.SecurityKey = "rep_index"
			ElseIf item = en.MenuItems.Report_BirthDeath Then
				'Report >> Birth/Death Report
				menuItem.SecurityKey = "rep_birthdeath"
			ElseIf item = en.MenuItems.Report_RealEstateAdminReport OrElse
			   item = en.MenuItems.Report_TorrensAdminReport OrElse
			   item = en.MenuItems.Report_AbstractAdminReport OrElse
			   item = en.MenuItems.Report_LicenseAdminReport OrElse
			   item = en.MenuItems.Report_BirthDeathAdminReport Then
				'Report >> System Administration Report
				menuItem.SecurityKey = "admin_reports"
			ElseIf item = en.MenuItems.Manage_Torrens_AddCustomerReceipt OrElse
			   item = en.MenuItems.Manage_RealEstate_AddCustomerReceipt OrElse
			   item = en.MenuItems.Manage_Abstract_AddCustomerReceipt Then
				'Manage >> Add Customer Receipt
				menuItem.SecurityKey = "rep_cust"
				'This is the only menu item that has a lookup display
			ElseIf item = en.MenuItems.Manage_Accounting_PayOrderCostReport Then
				'Accounting >> Pay Order (Cashiering) Report
				menuItem.SecurityKey = "rep_payorder"
				' Doubled braces in a format string produce literal braces. With {0} replaced,
				' this yields the text {pay_order_inst} Report, so the stored value keeps the
				' braces around the placeholder name.
				menuItem.LookupDisplayText = String.Format("{{{0}}} Report", "pay_order_inst")
			ElseIf item = en.MenuItems.Report_TitleCustomerReport Then
				'Report >> Customer Report
				menuItem.SecurityKey = "admin_reports"
			ElseIf item = en.MenuItems.Report_MortgageRegReport Then
				'Report >> Mortgage Registration Report
				menuItem.SecurityKey = "rep_mortgage_reg"
			ElseIf item = en.MenuItems.Report_SD_ReTransfer Then
				'Report >> RE-74 Transfer Report (South Dakota Only)
				menuItem.SecurityKey = "rep_re_transfer"
				' Report_SD_ReTransfer and Report_ND_ReTransfer reuse the rep_re_transfer key of
				' Report_ReTransferCodesReport. The three entries differ only in OfficeState,
				' which is empty for the general report and SD or ND for these two.
				menuItem.OfficeState = "SD"
			ElseIf item = en.MenuItems.Report_ND_ReTransfer Then
				'Report >> RE-74 Transfer Report (North Dakota Only)
				menuItem.SecurityKey = "rep_re_transfer"
				' This branch has the same key as the SD branch above and differs only by this
				' state code.
				menuItem.OfficeState = "ND"
			ElseIf item = en.MenuItems.Report_RealEstate_DocumentStatus Then
				'Report >> Document Statuses Report
				menuItem.SecurityKey = "rep_doc_report"
			ElseIf item = en.MenuItems.Report_Documents_Statistics Then
				'Report >> Document Statistics Report
				menuItem.SecurityKey = "report_documentstatistics"

			ElseIf item = en.MenuItems.Report_TimeCheckReport Then
				'Report >> Time Report
				menuItem.SecurityKey = "rep_timecheck"
			ElseIf item = en.MenuItems.Report_License_MarriageAppReport Then
				'Report >> Application Report
				menuItem.SecurityKey = "rep_marriage_apps"
			ElseIf item = en.MenuItems.Report_TitlesCancelled Then
				'Report >> Cancellation Report
				menuItem.SecurityKey = "tl_cancel_report"
			ElseIf item = en.MenuItems.Report_TitlesMissingVIN Then
				'Report >> VIN Report
				menuItem.SecurityKey = "titles_vin_report"
			ElseIf item = en.MenuItems.Report_BirthDeath_ViewCopies Then
				'Report >> Copies Issued Report
				menuItem.SecurityKey = "birthdeath_view_birthcopy"

			ElseIf item = en.MenuItems.Manage_ProcessDocuments OrElse
			   item = en.MenuItems.Report_System_DuplicatedDocuments OrElse
			   item = en.MenuItems.Manage_FindParcel Then
				'System Utilities
				menuItem.SecurityKey = "x_manage"
			ElseIf item = en.MenuItems.Manage_SoreheadsViewQueue OrElse
			   item = en.MenuItems.Manage_SoreheadsMaintenance OrElse
			   item = en.MenuItems.Manage_SoreheadsAddReason OrElse
			   item = en.MenuItems.Manage_SoreheadsAddReasonTypes OrElse
			   item = en.MenuItems.Manage_SoreheadsLookups OrElse
			   item = en.MenuItems.Manage_EditVerifyEntries Then
				'Sorehead
				menuItem.ModuleKey = "TL"
				' Every item in this Sorehead group, including Manage_EditVerifyEntries, gets
				' module key TL along with the general x_manage key. Only ModuleKey sets these
				' entries apart from the other x_manage items.
				menuItem.SecurityKey = "x_manage"
			ElseIf item = en.MenuItems.Manage_Commissioner_Add_Action Then
				'Verify Commissioner Actions
				menuItem.SecurityKey = "titles_verify_protected_vin"
			ElseIf item = en.MenuItems.Admin_TrackingSheets Then
				'Add Tracking Sheet
				menuItem.ModuleKey = "XF"
				' Tracking sheets carry module key XF and share x_manage with many other items.
				menuItem.SecurityKey = "x_manage"
			ElseIf item = en.MenuItems.Admin_VerifyWorkflowStatus Then
				'Verify Workflow Status
				menuItem.ModuleKey = "WF"
				' This follows the same pattern as tracking sheets, with module key WF.
				menuItem.SecurityKey = "x_manage"
			ElseIf item = en.MenuItems.FixRejection Then
				'Edit Rejection Reason
				menuItem.SecurityKey = "er_edit_rejection"
			ElseIf item = en.MenuItems.EQB Then
				'Allow Edit of EVendors Queue
				menuItem.SecurityKey = "eRecording_AllowEditEVendors"
			ElseIf item = en.MenuItems.EMA Then
				'Allow Edit of EVendors Queue
				menuItem.SecurityKey = "eRecording_AllowManage"

			ElseIf item = en.MenuItems.Manage_Abstract_Edit_Settings OrElse
			   item = en.MenuItems.Report_Abstract_Ten_Year_Production OrElse
			   item = en.MenuItems.Manage_Abstract_Edit_Fees Then
				'Edit Settings
				menuItem.SecurityKey = "at_edit_settings"

			ElseIf item = en.MenuItems.Manage_PrintDocLabels Then
				'Documents >> Print Documents
				menuItem.SecurityKey = "print_doc_labels"

			ElseIf item = en.MenuItems.Manage_CheckinAdmin Then
				'Manage >> Check-in Admin
				menuItem.SecurityKey = "checkin_admin"
			ElseIf item = en.MenuItems.Manage_AssignScans Then
				'Assign scans
				menuItem.SecurityKey = "wf_assignbatch"
			ElseIf item = en.MenuItems.Manage_Receipted Then
				'Recording Receipt
				menuItem.SecurityKey = "access_received_stamp"
			ElseIf item = en.MenuItems.Manage_EditReportDesign OrElse
			   item = en.MenuItems.Configure_Manage_DataModels Then
				'Manage >> Report Designer
				menuItem.SecurityKey = "rep_design"
			ElseIf item = en.MenuItems.Configure_LicenseDesigner Then
				'Configure >> License Designer
				menuItem.SecurityKey = "ml_license_designer"
			ElseIf item = en.MenuItems.Configure_Torrens_Designer Then
				'Configure >> Torrens Designer
				menuItem.SecurityKey = "at_torrens_designer"
			ElseIf item = en.MenuItems.Configure_Business_Registration_Renewal_Designer Then
				'Configure >> Registration Designer
				menuItem.SecurityKey = "access_business_renewal_designer"
			ElseIf item = en.MenuItems.Configure_Business_Forms_Data_Designer Then
				'Configure >> Business Forms Data Designer
				menuItem.SecurityKey = "access_business_forms_designer"
			ElseIf item = en.MenuItems.Manage_EmailImages Then
				'Documents >> Email Images
				menuItem.SecurityKey = "email_images"
			ElseIf item = en.MenuItems.Report_UserAlertsReport Then
				'Tools >> Manage Alerts
				menuItem.SecurityKey = "access_user_alerts"

			ElseIf item = en.MenuItems.Manage_Birth_Add Then
				'Vital Records
				menuItem.SecurityKey = "birthdeath_access"

			ElseIf item = en.MenuItems.Config_Torrens Then
				'Abstracts of Title & Torrens Recording
				menuItem.SecurityKey = "at_access"

			ElseIf item = en.MenuItems.Configure_Manage_BR_Names Then
				'Configure >> Business Registration
				menuItem.SecurityKey = "access_business_registration"

			ElseIf item = en.MenuItems.Manage_License_AddMarriage Then
				'Marriage License
				menuItem.SecurityKey = "ml_access"

			ElseIf item = en.MenuItems.AdminMenu Then
				'Documents
				menuItem.SecurityKey = "doc_access"

			ElseIf item = en.MenuItems.Report_MyWorkflow Then
				'Report >> Workflow Report
				menuItem.SecurityKey = "rep_myworkflow"
			ElseIf item = en.MenuItems.Transfer_AppraisalDistrict OrElse
			   item = en.MenuItems.Transfer_TaxDistrict OrElse
			   item = en.MenuItems.Transfer_AssessorData Then
				'Report >> Import Data
				menuItem.SecurityKey = "rep_table"

			ElseIf item = en.MenuItems.Tasks_PurgeServiceQuery Then
				' The purge entry is the last branch. It sets its own key and, like the RE-74
				' transfer reports, an office state, here KS.
				menuItem.SecurityKey = "util_purge_svq"
				menuItem.OfficeState = "KS"
			End If
		End Sub


		''' <summary>
		''' Chooses MenuItemTypeID from the enum member's name rather than from an explicit table.
		''' ToString on the enum returns the member name, and String.Contains is ordinal and
		''' case-sensitive, so only the exact spellings Configure, Option, Manage, Report and Search
		''' count. Renaming an enum member can therefore change the type it gets.
		''' </summary>
		Private Sub _SetMenuItemType(ByVal menuItem As ee.MenuItemEntity, ByVal item As en.MenuItems)
			' The tests run in order and the first hit wins. Report_LienSearch contains both
			' Report and Search but gets 3, because Report is checked before Search.
			' Manage_CustomerLienSearch gets 2 because Manage is checked first, Task_Options gets
			' 2 through Option, and Report_SD_ReTransfer gets 3.
			If item.ToString.Contains("Configure") OrElse item.ToString.Contains("Option") OrElse
		item.ToString.Contains("Manage") Then
				menuItem.MenuItemTypeID = 2
			ElseIf item.ToString.Contains("Report") Then
				menuItem.MenuItemTypeID = 3
			ElseIf item.ToString.Contains("Search") Then
				menuItem.MenuItemTypeID = 6
			Else
				' Every other name gets 1: AdminMenu, EQB and Transfer_TaxDistrict, for example.
				' Config_Torrens also gets 1, because Config is shorter than Configure and does
				' not match it.
				menuItem.MenuItemTypeID = 1
			End If
		End Sub

		''' <summary>
		''' Sets default source and return method values, in one statement, for customers that do
		''' not print return labels.
		''' </summary>
		Private Sub _UpdateCustomerSourceAndReturnMethods(context As BrateNoDataContext)
			' ExecuteSqlCommand runs at once and bypasses the context's change tracking, so
			' entities already loaded keep their old values. Each value comes from a scalar
			' subquery by name. If no Sources row is named In Person, or no ReturnMethods row is
			' named In Office Retrieval, SQL Server sets that column to NULL on every matched
			' customer. If more than one row matches a name, the statement fails. Rows where
			' PrintReturnLabels is not 0, or is NULL, are left unchanged.
			context.Database.ExecuteSqlCommand("UPDATE dbo.Customers SET SourceTypeID = (SELECT SourceId FROM Sources WHERE SourceName = 'In Person'), ReturnMethodID = (SELECT ReturnMethodID FROM ReturnMethods WHERE ReturnMethodName = 'In Office Retrieval') WHERE PrintReturnLabels = 0")
		End Sub

		''' <summary>
		''' Returns the text of UpdatedWyomingTitle.txt from the Data folder next to the assembly.
		''' An empty result can mean the file is missing or the file is empty.
		''' </summary>
		Private Function _GetWyomingUpdatedTitleCertificateDefinition() As String
			Dim templateDefinition As String = String.Empty

			' The path is built from the location of the assembly that contains this code, not
			' from the current working directory. The file must therefore be deployed in a Data
			' subfolder beside that assembly.
			Dim updateFilePath = System.IO.Path.Combine(
			 System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location),
			 "Data", "UpdatedWyomingTitle.txt")
			If File.Exists(updateFilePath) Then
				' ReadAllText detects the encoding from a byte-order mark, defaults to UTF-8, and
				' returns the whole file as one string.
				templateDefinition = File.ReadAllText(updateFilePath)
			End If

			Return templateDefinition
		End Function


		''' <summary>
		''' Loads TitleLienSubdefinition.txt the same way as the title certificate helper above,
		''' from the same Data folder beside the assembly. It also returns an empty string when the
		''' file is absent or empty.
		''' </summary>
		Private Function _GetLienSubreportLayoutData() As String
			Dim templateDefinition As String = String.Empty

			Dim updateFilePath = System.IO.Path.Combine(
			 System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location),
			 "Data", "TitleLienSubdefinition.txt")
			If File.Exists(updateFilePath) Then
				templateDefinition = File.ReadAllText(updateFilePath)
			End If

			Return templateDefinition
		End Function

#End Region


	End Class
End Namespace
