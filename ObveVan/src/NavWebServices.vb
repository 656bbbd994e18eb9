''' <summary>
''' Maps a code to a country code by asking the web service once per code and caching each answer in
''' a shared dictionary, so later lookups of that code skip the service.
''' </summary>
Public Class NavWebServices
    Private Shared Property _countryCodeFromIATACode As Dictionary(Of String, String)

    Public Shared Function GetCountryCode(ByVal IATACode As String) As String
        ' Null or empty input returns an empty string without calling the service.
        If String.IsNullOrEmpty(IATACode) Then
            Return String.Empty
        End If

        If _countryCodeFromIATACode Is Nothing Then _countryCodeFromIATACode = New Dictionary(Of String, String)

        If _countryCodeFromIATACode.ContainsKey(IATACode) Then
            Return _countryCodeFromIATACode(IATACode)
        Else
            Using navWS As New ObveVan.PelvirioWebData.PelvirioWebData
                Dim countryCode = navWS.GetCountryCodeFromTravelOrCityPort(IATACode)
                ' Keys compare case-sensitively, and any returned value is cached, empty ones
                ' included.
                _countryCodeFromIATACode.Add(IATACode, countryCode)
                Return countryCode
            End Using
        End If
    End Function


End Class
