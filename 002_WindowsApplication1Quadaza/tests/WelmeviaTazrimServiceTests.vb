Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Web.Services.Protocols
Imports QuadazaService

' Starts the cash-flow service stand-in on 127.0.0.1 for the tests of the client.
Public Class StandInFixture
    Implements IDisposable

    Public ReadOnly Url As String
    Private ReadOnly standIn As WelmeviaTazrimStandIn

    Public Sub New()
        Dim port = FreePort()
        standIn = New WelmeviaTazrimStandIn(port)
        standIn.Start()
        Url = "http://127.0.0.1:" & port & "/WelmeviaTazrimService.svc"
    End Sub

    Public Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        standIn.Stop()
    End Sub

End Class

''' <summary>
''' xUnit shares one fixture across this class's tests but makes a new instance, and so a new
''' client, per test.
''' </summary>
Public Class WelmeviaTazrimServiceTests
    Implements IClassFixture(Of StandInFixture)

    Private Const Token = "demo-token"
    Private ReadOnly service As New WelmeviaTazrimService()

    Public Sub New(fixture As StandInFixture)
        service.Url = fixture.Url
    End Sub

    Private Shared Function Values(records As XmlElement, attribute As String) As String()
        ' Reads each record's attribute in document order; GetAttribute gives an empty string when
        ' the attribute is missing.
        Return records.ChildNodes.Cast(Of XmlElement)().Select(Function(r) r.GetAttribute(attribute)).ToArray()
    End Function

    <Fact>
    Public Sub SayHelloWelmeviaTazrimGreetsTheNameSent()
        Assert.Equal("Hello, Dana!", service.SayHelloWelmeviaTazrim("Dana"))
    End Sub

    <Fact>
    Public Sub CustomerDocumentsFilterOnTheTypeOnlyWhenItIsSent()
        Assert.Equal({"1001", "1002", "3001"}, Values(service.WelmeviaCustomerDocuments(Token), "number"))
        ' With 3 and True only 3001 comes back; with 3 and False all three do, so the flag decides
        ' whether the type is sent.
        Assert.Equal({"3001"}, Values(service.WelmeviaCustomerDocumentsByType(Token, 3, True), "number"))
        Assert.Equal({"1001", "1002", "3001"}, Values(service.WelmeviaCustomerDocumentsByType(Token, 3, False), "number"))
    End Sub

    <Fact>
    Public Sub OpenJournalsFilterOnTheAccountOnlyWhenItIsSent()
        Assert.Equal({"20"}, Values(service.WelmeviaBankOpenJournals(Token, 20, True), "BankAccountId"))
        ' Account 20 with False still returns the records of accounts 10 and 20, duplicates
        ' included, in the data's order.
        Assert.Equal({"10", "10", "20"}, Values(service.WelmeviaBankOpenJournals2(Token, 20, False), "BankAccountId"))
        Assert.Equal({"6"}, Values(service.WelmeviaCheckOpenJournals(Token, 6, True), "CheckAccountId"))
        Assert.Equal({"P-88", "N-12"}, Values(service.WelmeviaSuppliersOpenJournals(Token), "reference"))
        Assert.Equal({"1002"}, Values(service.WelmeviaCustomersOpenJournals(Token), "reference"))
    End Sub

    <Fact>
    Public Sub CashBoxReportsReturnTheirEntries()
        Assert.Equal({"1500.00", "320.00"}, Values(service.WelmeviaCashBoxReport(Token), "amount"))
        Assert.Equal({"-1200.00"}, Values(service.WelmeviaDepositCashBoxReport(Token), "amount"))
    End Sub

    <Fact>
    Public Sub AsyncCallCarriesTheResultOrTheError()
        Dim received As WelmeviaCashBoxReportCompletedEventArgs = Nothing
        Dim done As New AutoResetEvent(False)
        ' The handler stays attached for both calls below; received is set before Set, so it is
        ' filled when WaitOne returns.
        AddHandler service.WelmeviaCashBoxReportCompleted, Sub(sender, e)
                                                               received = e
                                                               done.Set()
                                                           End Sub

        service.WelmeviaCashBoxReportAsync(Token)
        ' The AutoResetEvent resets on each successful wait, so it serves both calls.
        Assert.True(done.WaitOne(10000))
        Assert.Null(received.Error)
        Assert.Equal({"1500.00", "320.00"}, Values(received.Result, "amount"))

        service.WelmeviaCashBoxReportAsync("unknown-token")
        Assert.True(done.WaitOne(10000))
        Assert.IsAssignableFrom(Of SoapException)(received.Error)
        ' Reading Result once Error is set raises TargetInvocationException wrapping that error,
        ' rather than returning a value.
        Assert.Throws(Of Reflection.TargetInvocationException)(Function() received.Result)
    End Sub

    <Fact>
    Public Sub CancelAsyncEndsTheCallAsCancelled()
        ' A listener that takes the request and never answers keeps the call outstanding.
        Dim silent As New TcpListener(IPAddress.Loopback, 0)
        silent.Start()
        service.Url = "http://127.0.0.1:" & CType(silent.LocalEndpoint, IPEndPoint).Port & "/"
        Dim received As SayHelloWelmeviaTazrimCompletedEventArgs = Nothing
        Dim done As New AutoResetEvent(False)
        AddHandler service.SayHelloWelmeviaTazrimCompleted, Sub(sender, e)
                                                                received = e
                                                                done.Set()
                                                            End Sub
        ' CancelAsync finds the call by this user-state object, and the event must hand back the
        ' same instance.
        Dim call1 As New Object

        service.SayHelloWelmeviaTazrimAsync("Dana", call1)
        service.CancelAsync(call1)

        Assert.True(done.WaitOne(10000))
        silent.Stop()
        Assert.True(received.Cancelled)
        Assert.Same(call1, received.UserState)
    End Sub

    <Fact>
    Public Sub OnlyDefaultCredentialsTurnedOnForALocalAddressAreTurnedOffByMovingAway()
        ' The setting points the client at localhost with a port from 1024, as a program's
        ' config file would (Mono reads no config file for a test's settings).
        Dim settings = CType(GetType(WelmeviaTazrimService).Assembly.GetType("WindowsApplication1.Quadaza.My.MySettings").GetProperty("Default").GetValue(Nothing), System.Configuration.ApplicationSettingsBase)
        settings("WindowsApplication1_Quadaza_QuadazaWebAPIService") = "http://localhost:8731/WelmeviaTazrimService.svc"
        Dim local As New WelmeviaTazrimService()
        Dim moved As New WelmeviaTazrimService()
        Dim explicit As New WelmeviaTazrimService()
        ' Reload restores the stored settings once the three clients have taken the changed
        ' address.
        settings.Reload()

        Assert.True(local.UseDefaultCredentials)
        local.Url = "http://localhost:9000/"
        ' Moving to another localhost port from 1024 keeps default credentials on, while port 80
        ' turns them off.
        Assert.True(local.UseDefaultCredentials)
        local.Url = "http://localhost:80/"
        Assert.False(local.UseDefaultCredentials)

        moved.Url = "http://127.0.0.1:8731/"
        Assert.False(moved.UseDefaultCredentials)

        explicit.UseDefaultCredentials = True
        explicit.Url = "http://127.0.0.1:8731/"
        ' When the caller sets the flag rather than the constructor, it survives moving away from
        ' localhost.
        Assert.True(explicit.UseDefaultCredentials)
    End Sub

End Class
