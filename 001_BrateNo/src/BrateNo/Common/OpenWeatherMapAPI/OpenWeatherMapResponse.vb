' Bundles current conditions and forecast data in one object, using CurrentConditions and Forecast
' types, not the JSON classes.
Imports BrateNo.Common.OpenWeatherMapAPI.CurrentConditions
Imports BrateNo.Common.OpenWeatherMapAPI.Forecast

Namespace BrateNo.Common.OpenWeatherMapAPI
Public Class OpenWeatherMapResponse
    Public Property CurrentWeather As CurrentConditions.current
    Public Property ForecastData As Forecast.weatherdata
End Class
End Namespace
