Imports System.Web.Services.Protocols
Imports FreeSCAN
Imports Xunit

' Starts the RadioReference stand-in (stubs/RRService) on a free port and points the client's setting at it.
Public Class StandIn
    Implements IDisposable

    Private ReadOnly server As System.Net.HttpListener

    Public Sub New()
        ' Binding port 0 makes the OS choose an unused loopback port, which is read back and then
        ' released so the server can bind it.
        Dim probe As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, System.Net.IPEndPoint).Port
        probe.Stop()
        ' The server answers from rrdata.xml copied next to the test assembly, so the assertions
        ' below depend on that file's contents.
        server = RRService.Server.Start(port, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rrdata.xml"))
        Interaction.SaveSetting("FreeSCAN", "Settings", "RRServiceUrl", "http://127.0.0.1:" & port & "/soap2")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The setting is deleted first, so that no later run is left pointing at a port that has
        ' closed.
        Interaction.DeleteSetting("FreeSCAN", "Settings", "RRServiceUrl")
        server.Stop()
    End Sub
End Class

''' <summary>
''' Through the xUnit class fixture, one StandIn is built before the first test here, shared by all
''' tests in the class and disposed after the last.
''' </summary>
Public Class RRCDServiceTests
    Implements IClassFixture(Of StandIn)

    Private ReadOnly login As New authInfoCD With {.username = "rrtest", .password = "rrpass"}

    ''' <summary>
    ''' The parameter only makes xUnit create the fixture; the instance is not kept.
    ''' </summary>
    Public Sub New(standIn As StandIn)
    End Sub

    <Fact>
    Public Sub CountyInfoAndSubcategoryFrequenciesComeFromTheService()
        Dim service As New RRCDService()
        Dim county As CountyInfoCD = service.getCountyInfo(1, login)
        Assert.Equal("Autauga", county.countyName)
        Assert.Equal({"Dispatch", "Tactical"}, county.cats(0).subcats.Select(Function(s) s.scName))
        Assert.Equal(7001, county.trsList(0).sid)
        ' The subcategory id comes from the county reply, so this call relies on the earlier
        ' lookup.
        Dim freqs As freqCD() = service.getSubcatFreqs(county.cats(0).subcats(0).scid, login)
        Assert.Equal({155.565D, 155.43D}, freqs.Select(Function(f) f.out))
        Assert.Equal("Law Dispatch", freqs(0).tags(0).tagDescr)
    End Sub

    <Fact>
    Public Sub TrunkedSystemSitesAndTalkgroupsOfOneCategory()
        Dim service As New RRCDService()
        Assert.Equal("3A1", service.getTrsDetails(7001, login).sysid(0).sysid)
        Assert.Equal(851.0125D, service.getTrsSites(7001, login)(0).siteFreqs(0).freq)
        Assert.Equal({1001, 1002}, service.getTrsTalkgroups(7001, 901, 0, 0, login).Select(Function(t) t.tgDec))
    End Sub

    <Fact>
    Public Sub WrongLoginGetsTheServiceFault()
        ' A bad login must come back as a SOAP fault whose message names the reason.
        Dim ex = Assert.Throws(Of SoapException)(Function() New RRCDService().getTag(0, New authInfoCD With {.username = "rrtest", .password = "wrong"}))
        Assert.Contains("Invalid username or password", ex.Message)
    End Sub
End Class
