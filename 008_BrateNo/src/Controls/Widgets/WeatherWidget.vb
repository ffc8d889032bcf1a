' Shows current conditions and a five-day forecast for the zip or postal code in TextEditZipCode,
' fetched as XML from the Yahoo weather query service. Setting ZipCode, saving the configuration
' panel and refresh timer ticks all go through _LoadWeatherData, which starts a BackgroundWorker.
' DoWork downloads the XML and deserializes it into a query object, and RunWorkerCompleted then
' fills the labels and pictures on the UI thread. _currentZipCode remembers the last requested
' code so an unchanged code is fetched again only by the timer. LoadingManually keeps timer ticks
' out while a save-triggered load runs. The widget switches between a configuration panel and a
' view panel, swapping the document height between the two.
Imports System.Net
Imports System.Xml
Imports BrateNo.Common
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Extensions
Imports System.IO

Namespace BrateNo.Controls.Widgets
''' <summary>Renders the current weather and 5 day forecast for a configured zip code.</summary>
Partial Public Class WeatherWidget : Inherits Core.AWidget
  'Constants
  ''' <summary>Message displayed if weather data is unavailable.</summary>
  Const WEATHER_UNAVAILABLE_MESSAGE As String = "Weather data currently unavailable."
  Const YAHOO_WEATHER_API_BASE_ENDPOINT As String = "http://query.yahooapis.com/v1/public/yql"
  Const YAHOO_WEATHER_API_IMAGE_BASE_URL As String = "http://l.yimg.com/a/i/us/we/52/"
  Const POWERED_BY_YAHOO_LOGO As String = "https://poweredby.yahoo.com/purple.png"
  Const GOOGLE_API_ENDPOINT As String = "https://maps.googleapis.com/maps/api/geocode/xml"

  'Instance attributes
  Private _originalZipCode As String
  ''' <summary>
  ''' Holds the last code passed to a load, which _LoadWeatherData compares against so a non-refresh
  ''' call with the same code does nothing. It starts empty, so the first non-blank code always
  ''' loads.
  ''' </summary>
  Private _currentZipCode As String = String.Empty
  ''' <summary>
  ''' ChrW(176) is the degree sign appended to every temperature shown.
  ''' </summary>
  Private _degreeSymbol As Char = ChrW(176)
  Private ReadOnly _weatherLoader As ComponentModel.BackgroundWorker
  Private ReadOnly _refreshTimer As Timer
  ''' <summary>
  ''' Returns/sets a zip code as a string used to forecast the local weather for the weather widget.
  ''' </summary>
  <DevExpress.Utils.Serializing.XtraSerializableProperty(DevExpress.Utils.Serializing.XtraSerializationVisibility.Visible)>
  Public Property ZipCode As String
    Get
      Return TextEditZipCode.Text
    End Get
    Set
      TextEditZipCode.Text = Value
      ' Every assignment starts a non-refresh load, so assigning the same code twice fetches only
      ' once.
      _LoadWeatherData(False)
    End Set
  End Property

  ''' <summary>
  ''' True while a save-triggered load is in flight. The refresh timer skips its ticks while it is
  ''' set.
  ''' </summary>
  Private Property LoadingManually As Boolean

#Region "Initialization"
  ''' <summary>Initializes a new instance of the WeatherWidget class.</summary>
  Public Sub New(isAdding As Boolean)
    Me.InitializeComponent()
    ' The configuration panel needs 200 pixels and the view 480. The control starts at the view
    ' height.
    Me.ConfigureViewHeight = 200
    Me.DisplayViewHeight = 480
    Me.AllowResize = True
    Me.Caption = "Weather"
    ControlType = BrateNo.Common.Enums.WidgetControls.Weather
    Me.Size = New Size(Me.Size.Width, DisplayViewHeight)
    ConfigureSecurityKey = "current_dash_config"
    PanelView.Anchor = AnchorStyles.None
    PanelConfiguration.Anchor = AnchorStyles.None
    PanelView.Dock = DockStyle.Fill
    PanelConfiguration.Dock = DockStyle.Fill

    _weatherLoader = New ComponentModel.BackgroundWorker
    AddHandler _weatherLoader.DoWork, AddressOf _WeatherLoader_DoWork
    AddHandler _weatherLoader.RunWorkerCompleted, AddressOf _WeatherLoader_RunWorkerCompleted

    _refreshTimer = New Timer
    ' 450000 ms is 7.5 minutes between refresh loads.
    _refreshTimer.Interval = 450000
    _refreshTimer.Start()
    AddHandler _refreshTimer.Tick, AddressOf _Handle_RefreshTimer_Tick

    ' A newly added widget takes the office zip code from options, which also starts the first
    ' load through the ZipCode setter. Otherwise, a numeric code already in the text box becomes
    ' the value Cancel reverts to.
    If isAdding Then
      _LoadZipFromOptions()
    Else
      If IsNumeric(Me.TextEditZipCode.Text) Then
        _originalZipCode = Me.TextEditZipCode.Text
      End If
    End If
  End Sub
#End Region

#Region "Public Methods"
  ''' <summary>Show the configuration options for this widget.</summary>
  Public Overrides Sub ShowConfiguration()
    Me.Size = New Size(Me.Size.Width, Me.ConfigureViewHeight)
    If Not WidgetDocument Is Nothing Then
      ' Remembers the current document height, which the user may have resized, so ShowUserView
      ' can restore it. Resizing is then locked while configuring.
      DisplayViewHeight = WidgetDocument.Height
      WidgetDocument.Height = Me.ConfigureViewHeight
      WidgetDocument.Properties.AllowResize = DevExpress.Utils.DefaultBoolean.False
    End If

    PanelConfiguration.Visible = True
    PanelView.Visible = False
    Me.TextEditZipCode.[Select]()
    ' Cancel is usable only when the box holds a numeric code, so a postal code with letters
    ' leaves it disabled.
    SimpleButtonCancel.Enabled = IsNumeric(TextEditZipCode.Text)
  End Sub

  ''' <summary>Show the user view for this widget.</summary>
  Public Overrides Sub ShowUserView()
    If Not WidgetDocument Is Nothing Then
      WidgetDocument.Height = DisplayViewHeight
      SetAllowResizeDocument()
    End If

    ' Only numeric codes become the Cancel target, so a code containing letters never replaces the
    ' previous one.
    If IsNumeric(TextEditZipCode.Text) Then
      _originalZipCode = TextEditZipCode.Text
    End If

    PanelView.Visible = True
    PanelConfiguration.Visible = False
  End Sub
#End Region

#Region "Event Handlers"
  Private Sub SimpleButtonCancel_Click(sender As Object, e As EventArgs) Handles SimpleButtonCancel.Click
    ' Putting the old text back loads nothing, and the weather shown still belongs to
    ' _currentZipCode.
    TextEditZipCode.Text = _originalZipCode
    ShowUserView()
  End Sub

  Private Sub SimpleButtonSave_Click(sender As Object, e As EventArgs) Handles SimpleButtonSave.Click
    If String.IsNullOrWhiteSpace(TextEditZipCode.Text) Then
      MessageBox.Show("Please enter the zip/postal code for the weather widget", "Enter Zip/Postal Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return
    End If
    ' While set, timer ticks are ignored. It is cleared on every path that ends a load: the
    ' failure catch in DoWork and both branches of the completion handler; and here when no load
    ' is running (an unchanged code starts none).
    LoadingManually = True
    _LoadWeatherData(False)
    If Not _weatherLoader.IsBusy Then LoadingManually = False
    ShowUserView()
    BrateNo.Common.Core.AlbeTecModule.BrateNoEventAggregator.GetEvent(Of BrateNo.Common.Events.WidgetSerializablePropertiesSaved)().Publish(0)
  End Sub

  Private Sub WeatherWidget_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
    RemoveHandler _weatherLoader.DoWork, AddressOf _WeatherLoader_DoWork
    RemoveHandler _weatherLoader.RunWorkerCompleted, AddressOf _WeatherLoader_RunWorkerCompleted
    RemoveHandler _refreshTimer.Tick, AddressOf _Handle_RefreshTimer_Tick
  End Sub

  Private Sub _Handle_RefreshTimer_Tick(sender As Object, e As EventArgs)
    If LoadingManually Then
      Exit Sub
    End If
    ' Timer loads pass isRefreshing True so the same code is fetched again.
    _LoadWeatherData(True)
  End Sub

  Private Sub _WeatherLoader_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs)
    ' Double quotes are removed before escaping because the code is placed between encoded quote
    ' characters in the query text.
    Dim sQuery As String = String.Format("select%20*%20from%20weather.forecast%20where%20woeid%20in%20(select%20woeid%20from%20geo.places(1)%20where%20text%3D%22{0}%22)&format=xml&env=store%3A%2F%2Fdatatables.org%2Falltableswithkeys", Uri.EscapeDataString(TextEditZipCode.Text.Replace("""", String.Empty)))
    Dim sUrl As String = $"{YAHOO_WEATHER_API_BASE_ENDPOINT}?q={sQuery}&format=xml"
    Dim xmlForecastResponse As query
    Try
      Dim requestForecast As WebRequest = WebRequest.Create(sUrl)
      Dim responseForecast As WebResponse = requestForecast.GetResponse()

      Using dataStreamForecast As Stream = responseForecast.GetResponseStream()
        Dim xmlResponseDocument As New XmlDocument
        xmlResponseDocument.XmlResolver = Nothing
        xmlResponseDocument.Load(dataStreamForecast)

        ' The loaded document is turned back into a string and deserialized into the query type by
        ' the FromXml extension.
        xmlForecastResponse = xmlResponseDocument.OuterXml.FromXml(Of query)()
      End Using
      ' A null result is raised as an exception so it takes the same path as a network failure:
      ' Result becomes Nothing and the completion handler shows the unavailable message.
      If xmlForecastResponse Is Nothing Then Throw New Exception("Forecast response is nothing.")

      e.Result = xmlForecastResponse
    Catch ex As Exception
      e.Result = Nothing
      LoadingManually = False

    End Try
  End Sub

  Private Sub _WeatherLoader_RunWorkerCompleted(sender As Object, e As ComponentModel.RunWorkerCompletedEventArgs)
    Try
      ' TryCast gives Nothing both for the failure case and for any other result type.
      Dim xmlResponse As query = TryCast(e.Result, query)
      If Not xmlResponse Is Nothing Then
        Me.SuspendLayout()
        _LoadCurrentConditions(xmlResponse)
        _Load5DayForecast(xmlResponse)
        Me.ResumeLayout()
      Else
        _ClearForecast()
        LabelHeader.Text = WEATHER_UNAVAILABLE_MESSAGE
      End If
      LoadingManually = False

    Catch ex As Exception
      ' Any exception while filling the view empties every value and shows the unavailable
      ' message. This includes image download errors and a forecast list that is too short.
      ' ResumeLayout balances SuspendLayout when the failure came after it.
      _ClearForecast()
      LabelCurrentConditions.Text = String.Empty
      LabelCurrentTemp.Text = String.Empty
      PictureBoxCurrentConditions.Image = Nothing
      LabelHeader.Text = WEATHER_UNAVAILABLE_MESSAGE
      LoadingManually = False
      Me.ResumeLayout()
    End Try
  End Sub

  Private Sub _ClearForecast()
    For Each c As Windows.Forms.Control In TableLayoutPanelForecast.Controls
      ' This is an exact type comparison, so only plain Label and PictureBox controls that are
      ' direct children of TableLayoutPanelForecast are cleared, not subclasses or nested
      ' controls.
      If c.GetType = GetType(Windows.Forms.Label) Then
        c.Text = String.Empty
      ElseIf c.GetType = GetType(Windows.Forms.PictureBox) Then
        Dim p As PictureBox = CType(c, PictureBox)
        p.Image = Nothing
      End If
    Next
  End Sub

  Private Sub _LoadWeatherData(isRefreshing As Boolean)
    ' Blank codes never load, and the same code is fetched again only for a refresh.
    If String.IsNullOrWhiteSpace(TextEditZipCode.Text) Then Exit Sub
    If _currentZipCode.Equals(TextEditZipCode.Text) AndAlso isRefreshing = False Then Exit Sub

    _currentZipCode = TextEditZipCode.Text
    LabelHeader.Text = "Retrieving Weather..."
    LabelAsOf.Text = String.Empty
    ' If a load is already running, no second one starts. However, _currentZipCode and the header
    ' have already changed, so the running load's result is what gets shown.
    If Not _weatherLoader.IsBusy Then _weatherLoader.RunWorkerAsync()
  End Sub

  Private Sub _LoadCurrentConditions(forecastRssResponse As query)
    If Not forecastRssResponse Is Nothing _
    AndAlso forecastRssResponse.results IsNot Nothing _
    AndAlso forecastRssResponse.results.channel IsNot Nothing _
    AndAlso forecastRssResponse.results.channel.item IsNot Nothing _
    AndAlso forecastRssResponse.results.channel.item.condition IsNot Nothing _
    AndAlso forecastRssResponse.results.channel.item.condition.temp IsNot Nothing Then
      ' The temperature text is parsed as Decimal and floored before the degree sign is added:
      ' "72.6" becomes 72 and "-3.5" becomes -4.
      LabelCurrentTemp.Text = $"{CInt(Math.Floor(CDec(forecastRssResponse.results.channel.item.condition.temp)))}{_degreeSymbol}"
    Else
      ' Without a temperature nothing else is filled, and the header keeps its retrieving text.
      Exit Sub
    End If
    If Not forecastRssResponse Is Nothing _
    AndAlso forecastRssResponse.results IsNot Nothing _
    AndAlso forecastRssResponse.results.channel IsNot Nothing _
    AndAlso forecastRssResponse.results.channel.item IsNot Nothing _
    AndAlso forecastRssResponse.results.channel.item.condition IsNot Nothing Then
      Dim currentForecastCondition As condition = forecastRssResponse.results.channel.item.condition
      Dim urlToCurrentConditionsPicture As String = $"{YAHOO_WEATHER_API_IMAGE_BASE_URL}{currentForecastCondition.code}.gif"
      _SetPictureBoxImageFromURL(urlToCurrentConditionsPicture, PictureBoxCurrentConditions)

      Dim sbDetails As New System.Text.StringBuilder
      sbDetails.AppendLine($"{currentForecastCondition.text}")
      ' Missing humidity, or fewer than two forecast entries, ends the method before the details
      ' label, header, as-of line and logo are set.
      If forecastRssResponse.results.channel.atmosphere IsNot Nothing _
      AndAlso forecastRssResponse.results.channel.atmosphere.humidity IsNot Nothing Then
        sbDetails.AppendLine($"Humidity: {forecastRssResponse.results.channel.atmosphere.humidity}%")
      Else
        Exit Sub
      End If
      If forecastRssResponse.results.channel.item.forecast IsNot Nothing _
      AndAlso forecastRssResponse.results.channel.item.forecast.Count > 1 Then
        sbDetails.AppendLine($"High: {forecastRssResponse.results.channel.item.forecast(0).high}{_degreeSymbol}")
        sbDetails.AppendLine($"Low: {forecastRssResponse.results.channel.item.forecast(0).low}{_degreeSymbol}")
      Else
        Exit Sub
      End If

      LabelCurrentConditions.Text = sbDetails.ToString
    End If
    ' For example, a description of "Yahoo! Weather for Springfield, IL" becomes the header
    ' "Springfield, IL".
    LabelHeader.Text = forecastRssResponse.results.channel.description.Replace("Yahoo! Weather for", String.Empty).Trim
    LabelAsOf.Text = $"As of {forecastRssResponse.results.channel.item.condition.date} "
    _SetPictureBoxImageFromURL(POWERED_BY_YAHOO_LOGO, PictureBoxPoweredByYahoo)
  End Sub

  Private Sub _Load5DayForecast(forecastRssResponse As query)
    _ClearForecast()
    ' Indexes 0 to 4 expect at least five forecast entries. With fewer, the lookup throws, and the
    ' completion handler's catch shows the unavailable message.
    For i = 0 To 4
      Dim currentForecast As forecast = forecastRssResponse.results.channel.item.forecast(i)
      Dim urlToForecastPicture As String = $"{YAHOO_WEATHER_API_IMAGE_BASE_URL}{currentForecast.code}.gif"

      If i = 0 Then
        LabelDay1Name.Text = currentForecast.day
        _SetPictureBoxImageFromURL(urlToForecastPicture, PictureBoxDay1)
        _SetLabelText(currentForecast.text, LabelDescriptionDay1)
        LabelDay1High.Text = $"{currentForecast.high}{_degreeSymbol}"
        LabelDay1Low.Text = $"{currentForecast.low}{_degreeSymbol}"
      ElseIf i = 1 Then
        LabelDay2Name.Text = currentForecast.day
        _SetPictureBoxImageFromURL(urlToForecastPicture, PictureBoxDay2)
        _SetLabelText(currentForecast.text, LabelDescriptionDay2)
        LabelDay2High.Text = $"{currentForecast.high}{_degreeSymbol}"
        LabelDay2Low.Text = $"{currentForecast.low}{_degreeSymbol}"
      ElseIf i = 2 Then
        LabelDay3Name.Text = currentForecast.day
        _SetPictureBoxImageFromURL(urlToForecastPicture, PictureBoxDay3)
        _SetLabelText(currentForecast.text, LabelDescriptionDay3)
        LabelDay3High.Text = $"{currentForecast.high}{_degreeSymbol}"
        LabelDay3Low.Text = $"{currentForecast.low}{_degreeSymbol}"
      ElseIf i = 3 Then
        LabelDay4Name.Text = currentForecast.day
        _SetPictureBoxImageFromURL(urlToForecastPicture, PictureBoxDay4)
        _SetLabelText(currentForecast.text, LabelDescriptionDay4)
        LabelDay4High.Text = $"{currentForecast.high}{_degreeSymbol}"
        LabelDay4Low.Text = $"{currentForecast.low}{_degreeSymbol}"
      ElseIf i = 4 Then
        LabelDay5Name.Text = currentForecast.day
        _SetPictureBoxImageFromURL(urlToForecastPicture, PictureBoxDay5)
        _SetLabelText(currentForecast.text, LabelDescriptionDay5)
        LabelDay5High.Text = $"{currentForecast.high}{_degreeSymbol}"
        LabelDay5Low.Text = $"{currentForecast.low}{_degreeSymbol}"
      End If
    Next
  End Sub

  Private Sub _LoadZipFromOptions()
    ' The office zip code comes from the options store through UtilitiesService under the
    ' "office_zip" key.
    Dim utilitiesService As New Services.UtilitiesService(modMain.SqlConnectionString)
    Dim officeZipCode As String
    officeZipCode = utilitiesService.GetOption(New BrateNo.Common.Criteria.OptionCriteria("office_zip"))
    ' Going through the ZipCode setter fills the text box and starts the load.
    Me.ZipCode = officeZipCode
  End Sub

  Private Sub _SetLabelText(precipitationText As String, targetLabel As Label)
    ' Proper case capitalizes each word, so "mostly sunny" is shown as "Mostly Sunny".
    targetLabel.Text = StrConv(precipitationText, VbStrConv.ProperCase)
  End Sub

  Private Sub _SetPictureBoxImageFromURL(url As String, pictureBoxTarget As PictureBox)
    ' Downloads synchronously on the calling thread. Here that is the completion handler, so each
    ' image blocks the UI while it loads, and any network or image-format error propagates to that
    ' handler's catch.
    Dim requestImage As WebRequest = WebRequest.Create(url)

    Using dataStream As Stream = requestImage.GetResponse().GetResponseStream()
      Dim targetImage As System.Drawing.Image = System.Drawing.Image.FromStream(dataStream)
      pictureBoxTarget.Image = targetImage
      pictureBoxTarget.SizeMode = PictureBoxSizeMode.Zoom
      ' Every picture is forced to 32 by 32 pixels with Zoom scaling, whatever the size of the
      ' downloaded image.
      pictureBoxTarget.Size = New System.Drawing.Size(32, 32)
    End Using
  End Sub
#End Region
End Class
End Namespace
