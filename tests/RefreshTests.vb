Imports System.IO
Imports System.Net
Imports BitcoinRT.My.MyProject
Imports Xunit

''' <summary>
''' Picks a free port for the service stand-in (stubs/) and points both service URLs at it
''' before Form1 is first used, since Form1 reads them once.
''' </summary>
Public Class ServiceFixture
    ''' <summary>
    ''' The one port that both service URLs and every stub process started by these tests use.
    ''' </summary>
    Public ReadOnly Port As Integer

    Public Sub New()
        ' Binding to port 0 makes the OS choose a free port, which is read and then released so
        ' the stub can bind it.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Environment.SetEnvironmentVariable("CoinbaseAPIURL", String.Format("http://127.0.0.1:{0}/api/v1/prices/spot_rate", Port))
        ' The doubled braces leave a literal {0} as the active query value, which the stub splits
        ' on pipes into addresses.
        Environment.SetEnvironmentVariable("BlockchainMultiAddressURL", String.Format("http://127.0.0.1:{0}/multiaddr?active={{0}}", Port))
    End Sub
End Class

''' <summary>
''' Ties ServiceFixture to the collection named on both test classes, so one instance is built
''' before any of their tests and shared.
''' </summary>
<CollectionDefinition("Form1")>
Public Class Form1Collection
    Implements ICollectionFixture(Of ServiceFixture)
End Class

<Collection("Form1")>
Public Class RefreshTests
    Private ReadOnly Service As ServiceFixture

    Public Sub New(ByVal service As ServiceFixture)
        Me.Service = service
    End Sub

    ''' <summary>
    ''' Writes the stand-in's ledger: price 600.00 and two addresses, 1.0 coin and the given balance.
    ''' </summary>
    Private Shared Sub WriteLedger(ByVal secondBalance As Long)
        ' Balances are in the smallest unit: 100000000 is 1.0 coin, so a second balance of
        ' 50000000 totals 1.5 and 20000000 totals 1.2.
        File.WriteAllLines("ledger.txt", {"price 600.00", "addrA 100000000", "addrB " & secondBalance})
    End Sub

    ''' <summary>
    ''' Starts the stand-in on the fixture's port with that ledger and waits until it answers.
    ''' </summary>
    Private Function StartService(ByVal secondBalance As Long) As Process
        WriteLedger(secondBalance)
        ' Runs the stub under mono from the test output folder, passing the port and the ledger in
        ' the current temp folder.
        Dim service = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} ledger.txt", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ServiceStub.exe"), Me.Service.Port)) With {.UseShellExecute = False})
        ' Polls the spot-rate URL up to 100 times, 100 ms apart, about 10 seconds, until the stub
        ' answers; a refused connection surfaces as WebException.
        For attempt = 1 To 100
            Try
                Using client As New WebClient()
                    client.DownloadString(Environment.GetEnvironmentVariable("CoinbaseAPIURL"))
                End Using
                Return service
            Catch ex As WebException
                Threading.Thread.Sleep(100)
            End Try
        Next
        ' The process is killed before giving up so it does not outlive the test.
        service.Kill()
        Throw New TimeoutException("the service stand-in did not start")
    End Function

    Private Shared Sub StopService(ByVal service As Process)
        service.Kill()
        ' Waiting for exit frees the port before a later StartService binds it again.
        service.WaitForExit()
    End Sub

    <Fact>
    Public Sub RefreshShowsBalancePriceAndValueAndABalloonWhenTheBalanceChanges()
        Dim form = Form1Tests.StartProgram()
        form.Addresses = "addrA|addrB"
        Dim service = StartService(50000000)
        Try
            ' First refresh: 1.5 coins at $600.00 gives $900.00, and no balloon text is set yet.
            form.UpdateData()

            Assert.Equal("1.5", form.txtBalance.Text)
            Assert.Equal("$600.00", form.txtCurrentPrice.Text)
            Assert.Equal("$900.00", form.txtValue.Text)
            Assert.Equal(String.Empty, form.NotifyIcon1.BalloonTipText)

            ' The stub rereads the ledger on each request, so rewriting it changes the next answer
            ' without a restart.
            WriteLedger(20000000)
            form.UpdateData()

            Assert.Equal("1.2", form.txtBalance.Text)
            ' The balloon gives the new balance and the change, 1.2 minus 1.5 = -0.3.
            Assert.Equal("New balance is:1.2  -0.3", form.NotifyIcon1.BalloonTipText)

            ' The service's price "600.00" keeps its dot where the local decimal sign is a comma.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            ' Under de-DE, 1.2 × 600 = 720 formats as "720,00" only if "600.00" was read as six
            ' hundred, not with its dot taken as a group separator.
            form.UpdateData()

            Assert.StartsWith("720,00", form.txtValue.Text)
        Finally
            StopService(service)
        End Try
    End Sub

    <Fact>
    Public Sub AFailedRefreshIsLoggedAndTheLastGoodBalanceIsKept()
        Dim form = Form1Tests.StartProgram()
        form.Addresses = "addrA|addrB"
        Dim service = StartService(50000000)
        form.UpdateData()
        StopService(service)
        ' With the stub stopped, a direct request to the same URL yields the message the failed
        ' refresh is expected to log.
        Dim failure = Assert.Throws(Of WebException)(Function() New WebClient().DownloadString(Form1.BlockchainMultiAddressURL)).Message

        form.UpdateData()

        Assert.Contains(failure, form.ListBox1.Items.Cast(Of String)())
        Assert.Contains(" - " & failure, File.ReadAllText("log.dat"))

        service = StartService(20000000)
        Try
            ' The -0.3 change is measured from 1.5, the last good balance, so the failed refresh
            ' left it in place.
            form.UpdateData()

            Assert.Equal("New balance is:1.2  -0.3", form.NotifyIcon1.BalloonTipText)
        Finally
            StopService(service)
        End Try
    End Sub
End Class
