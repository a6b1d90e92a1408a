Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports garriLin.ro.calravel.dvsews
Imports Xunit

''' <summary>Runs the ERP stand-in of stubs/ErpService on a free loopback port.</summary>
Public Class StandIn
    Implements IDisposable

    ''' <summary>
    ''' Field initializers run before the constructor, so Url and its port are fixed before the
    ''' server process is started with it.
    ''' </summary>
    Public ReadOnly Url As String = "http://127.0.0.1:" & FreePort() & "/"
    Private ReadOnly server As Process

    Public Sub New()
        Dim exe = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ErpService.exe")
        ' The server is launched under mono with the URL as its only argument, and its output is
        ' redirected so the constructor can wait on it.
        server = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & Url) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The server prints its first line only after listener.Start, so reading it keeps any test
        ' from sending a request before the port listens.
        server.StandardOutput.ReadLine()
    End Sub

    Public Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        ' Port 0 lets the OS pick a free port, which is read from the bound endpoint and then
        ' released by Stop for the server to take.
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill is needed because the server's request loop has no exit of its own.
        server.Kill()
    End Sub
End Class

''' <summary>
''' IClassFixture makes xUnit create one StandIn for all tests in this class and dispose it after
''' the last, while each test gets its own instance and proxy.
''' </summary>
Public Class ErpServiceTests
    Implements IClassFixture(Of StandIn)

    Private ReadOnly service As ErpService

    Public Sub New(ByVal standIn As StandIn)
        service = New ErpService() With {.Url = standIn.Url}
    End Sub

    <Fact>
    Public Sub ArticleCodeGivesItsItemsUnderEveryBrandOrTheError()
        Dim items = service.GetArticleInformation("A100").Items.Item
        ' The brands come in the order their matching Item elements appear in erp.xml, because the
        ' server filters with Where and keeps that order.
        Assert.Equal({"ACME", "NORD"}, items.Select(Function(i) i.CodeBrand))
        ' items(1) is the NORD entry, as the assertion above fixes the order.
        Assert.Equal({"A100", "Drill 650W", "N00"}, {items(1).ItemCode, items(1).ItemDescription, items(1).DiscountCode})
        Assert.Equal(149.5D, items(1).Price)

        Dim missing = service.GetArticleInformation("Z999")
        Assert.Null(missing.Items)
        Assert.NotEqual(0, missing.ErrorCode)
        Assert.Contains("Z999", missing.ErrorMessage)
    End Sub

    <Fact>
    Public Sub BrandGivesItsDiscountGroupsTellingZeroFromMissing()
        Dim acme = service.GetDiscountGroups("ACME").Discounts.Discount
        Assert.Equal({"D10", "D00"}, acme.Select(Function(d) d.DiscountCode))
        Assert.Equal(10D, acme(0).DiscountProc)
        ' ACME's second group carries a percentage of zero with the flag set, whereas NORD's
        ' single group below has the flag unset.
        Assert.True(acme(1).DiscountProcSpecified)
        Assert.Equal(0D, acme(1).DiscountProc)
        Assert.False(service.GetDiscountGroups("NORD").Discounts.Discount.Single().DiscountProcSpecified)

        ' An unknown brand still gets a Discounts element, but with no children, so the array
        ' deserializes to null rather than empty.
        Assert.Null(service.GetDiscountGroups("ZETA").Discounts.Discount)
    End Sub

    <Fact>
    Public Sub AsyncCallsCompleteWithResultAndUserStateOrError()
        Dim articles As GetArticleInformationCompletedEventArgs = Nothing
        Dim discounts As GetDiscountGroupsCompletedEventArgs = Nothing
        AddHandler service.GetArticleInformationCompleted, Sub(sender, e) articles = e
        AddHandler service.GetDiscountGroupsCompleted, Sub(sender, e) discounts = e
        service.GetArticleInformationAsync("B200", "first")
        service.GetDiscountGroupsAsync("NORD", "second")
        ' Waits up to 10 seconds for both handlers; SpinUntil returns false on timeout, so the
        ' assert fails instead of the test hanging.
        Assert.True(SpinWait.SpinUntil(Function() articles IsNot Nothing AndAlso discounts IsNot Nothing, 10000))
        Assert.Equal("first", articles.UserState)
        Assert.Equal("Saw blade", articles.Result.Items.Item.Single().ItemDescription)
        Assert.Equal("second", discounts.UserState)
        Assert.Equal("N00", discounts.Result.Discounts.Discount.Single().DiscountCode)

        articles = Nothing
        ' The port was just released by the probe and no server is started on it, so the next call
        ' fails and the failure arrives through the Completed event.
        service.Url = "http://127.0.0.1:" & StandIn.FreePort() & "/"
        service.GetArticleInformationAsync("B200", Nothing)
        Assert.True(SpinWait.SpinUntil(Function() articles IsNot Nothing, 10000))
        Assert.NotNull(articles.Error)
        ' When Error is set, reading Result throws a TargetInvocationException that wraps the
        ' error instead of returning a value.
        Assert.Throws(Of Reflection.TargetInvocationException)(Function() articles.Result)
    End Sub
End Class
