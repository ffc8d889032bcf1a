' Holds the options form's state: Visual Basic collections, an Int32-keyed string dictionary, a
' date store with its own BindingSource, and Boolean flags that all start False. Construction only
' runs InitializeComponent, and Dispose releases the designer component container before the base
' class disposes.
Namespace BrateNo
Partial Public Class frmOptions
    Inherits BrateNoFormTemplate

    Dim colPanels As New Collection
    Dim mLabels As New Collection
    Dim colInstruments As New Collection
    Dim colClasses As New Collection
    Dim colPayOrderInstruments As New Collection

    Private _instruments As Dictionary(Of Int32, String) = New Dictionary(Of Int32, String)

    Private _capsSetting As Boolean = False
    Private _iDocDates As New iDocDatesStore
    Private _iDocDatesSource As BindingSource = New BindingSource


    
#Region " Fields "

    Private _pastRecordersLoaded As Boolean = False
    Private _concealedLicenseLoaded As Boolean = False
    Private _businessRegistrationLoaded As Boolean = False
    Private _mortgageRegistrationLoaded As Boolean = False
    Private _birthAndDeathLoaded As Boolean = False
    Private _autoIndexLoaded As Boolean = False
    Private _eRecordingLoaded As Boolean = False
    Private _titlesLoaded As Boolean = False

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on explicit disposal, not during finalization.
        If disposing Then
            ' The Nothing check avoids calling Dispose on a container that was never created.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base disposal runs in both cases, after the components are released.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
