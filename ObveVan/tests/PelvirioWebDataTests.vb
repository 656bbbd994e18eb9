Imports System.Net
Imports System.Threading.Tasks
Imports ObveVan
Imports ObveVan.PelvirioWebData
Imports PelvirioWebDataStandIn
Imports Xunit

''' <summary>
''' The library against the PelvirioWebData stand-in, reached as the HTTP proxy of the fixed
''' service address, the way a run points it there with http_proxy.
''' </summary>
Public Class PelvirioWebDataTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so each test gets its own server
    ''' and proxy setting.
    ''' </summary>
    Private ReadOnly server As SoapServer

    Public Sub New()
        ' The server loads the webdata.xml copied beside the test binaries and is given port 0.
        ' The proxy below uses whatever it reports in Port.
        server = New SoapServer(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "webdata.xml"), 0)
        ' DefaultWebProxy is process-wide, so the library's requests to its fixed address go to
        ' this server.
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", server.Port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Stop()
    End Sub

    <Fact>
    Public Sub GetCountryCode_AsksTheServiceOncePerCode()
        Assert.Equal("GB", NavWebServices.GetCountryCode("LGW"))
        Assert.Equal("US", NavWebServices.GetCountryCode("NYC"))
        ' An unknown code comes back empty. That empty answer is remembered too, since it is
        ' returned again after the server stops.
        Assert.Equal("", NavWebServices.GetCountryCode("XYZ"))
        server.Stop()
        ' Answered from the cache with the service gone; an empty code never asks.
        Assert.Equal("GB", NavWebServices.GetCountryCode("LGW"))
        Assert.Equal("", NavWebServices.GetCountryCode("XYZ"))
        Assert.Equal("", NavWebServices.GetCountryCode(""))
        ' CDG was never asked before, so it needs the stopped server, and the failed request
        ' surfaces as a WebException.
        Assert.Throws(Of WebException)(Function() NavWebServices.GetCountryCode("CDG"))
    End Sub

    <Fact>
    Public Sub BlockingCall_Decodes()
        Using service As New PelvirioWebData
            Assert.Equal("British Airways", service.GetCarrierDecode("BA"))
            ' The flag chooses between the longer and shorter chain name for the same code.
            Assert.Equal("Holiday Inn Hotels and Resorts", service.GetHotelChainDecode("HI", True))
            Assert.Equal("Holiday Inn", service.GetHotelChainDecode("HI", False))
            Assert.Equal("Manual", service.GetCarTypeDecode("M", "Transmission"))
        End Using
    End Sub

    <Fact>
    Public Sub BeginEnd_Decodes()
        Using service As New PelvirioWebData
            ' No callback or state is passed. The End call gets the answer from the returned
            ' handle.
            Dim pending = service.BeginGetTravelPortDecoded("JFK", Nothing, Nothing)
            Assert.Equal("New York John F Kennedy", service.EndGetTravelPortDecoded(pending))
        End Using
    End Sub

    <Fact>
    Public Async Function AsyncCall_RaisesCompletedWithTheDecode() As Task
        Using service As New PelvirioWebData
            Dim completed As New TaskCompletionSource(Of GetCityFromTravelPortDecodeCompletedEventArgs)
            AddHandler service.GetCityFromTravelPortDecodeCompleted, Sub(sender, e) completed.SetResult(e)
            service.GetCityFromTravelPortDecodeAsync("CDG", "state")
            ' The ten-second delay bounds the wait, so a Completed event that never fires fails
            ' the test instead of hanging it.
            Assert.Same(completed.Task, Await Task.WhenAny(completed.Task, Task.Delay(10000)))
            Assert.Equal("Paris", completed.Task.Result.Result)
            ' The state given to the Async call comes back in UserState.
            Assert.Equal("state", completed.Task.Result.UserState)
        End Using
    End Function

    <Fact>
    Public Sub GetFlightClassAndCabinName_FillsBothByRefValues()
        Using service As New PelvirioWebData
            ' Both start empty, so the asserts show the call wrote through its ByRef arguments.
            Dim flightClassName As String = "", cabinName As String = ""
            service.GetFlightClassAndCabinName("AA", "F", flightClassName, cabinName)
            Assert.Equal("Flagship First", flightClassName)
            Assert.Equal("First", cabinName)
        End Using
    End Sub

    <Fact>
    Public Sub Updates_ShowInLaterDecodes()
        Using service As New PelvirioWebData
            ' The reply lists each carrier as code=host. Later decodes on the same service see the
            ' update.
            Assert.Equal("LH=1G", service.UpdateHostedCarriers("<Carriers><Carrier Code=""LH"" Host=""1G"" /></Carriers>"))
            Assert.Equal("1G", service.GetCarrierHost("LH"))
            service.UpdateFlightClassNames("<Classes><Class Carrier=""BA"" Indicator=""W"" Name=""World Traveller Plus"" Cabin=""Premium Economy"" /></Classes>")
            Assert.Equal("World Traveller Plus", service.GetFlightClassName("BA", "W"))
        End Using
    End Sub

    <Fact>
    Public Sub IsPCCAuthorised_IsRefused()
        Using service As New PelvirioWebData
            ' The answer is the string False, not a Boolean.
            Assert.Equal("False", service.isPCCAuthorised("3AB4", "PNRWatcher"))
        End Using
    End Sub
End Class
