' The jobs of ../shared/JOBS.md, each through New PMIWS() against the stand-in service.
Public Class PMIWSTests
    Implements IClassFixture(Of StandIn)

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so changes to the password or Url
    ''' in one test do not reach another. The StandIn fixture, by contrast, is one server shared by
    ''' all the tests.
    ''' </summary>
    Private ReadOnly service As New PMIWS() With {.Url = StandIn.Url, .AuthHeaderVBValue = New AuthHeaderVB With {.Username = "webshop", .Password = "s3cret"}}

    <Fact>
    Public Sub CustomerInfoHoldsTheCustomerAndItsDefaultAddresses()
        Dim info = service.ReturnERPCustomerInfo("C1001")
        Assert.Equal("Harbour Tools Ltd", info.Tables("Customer").Rows(0)!Name)
        Assert.Equal("11", info.Tables("BillingAddress").Rows(0)!ERPAddrID)
        Assert.Equal("12", info.Tables("ShippingAddress").Rows(0)!ERPAddrID)
    End Sub

    <Fact>
    Public Sub CustomerInfoNewHoldsTheChosenAddresses()
        Dim info = service.ReturnERPCustomerInfoNew("C1001", 13, 11)
        Assert.Equal("13", info.Tables("BillingAddress").Rows(0)!ERPAddrID)
        Assert.Equal("11", info.Tables("ShippingAddress").Rows(0)!ERPAddrID)
    End Sub

    <Fact>
    Public Sub CustomerAddressesAreAllTheCustomers()
        Dim addresses = service.ReturnERPCustomerAddresses("C1002")
        ' Assert.Equal compares the sequences in order, so the addresses must come back in the
        ' order they are stored.
        Assert.Equal({"21", "22"}, addresses.Tables(0).Rows.Cast(Of DataRow)().Select(Function(row) row!ERPAddrID.ToString()))
    End Sub

    <Fact>
    Public Sub ItemStockAndPricesCoverTheListedItems()
        Dim items = service.ReturnItemStockAndPrices("C1001", {"HT-100", "GS-310"}).Tables(0)
        Assert.Equal({"HT-100", "GS-310"}, items.Rows.Cast(Of DataRow)().Select(Function(row) row!ProductCode.ToString()))
        Assert.Equal(16.65D, CDec(items.Rows(0)!CustomerPrice))
    End Sub

    <Fact>
    Public Sub PricingCalcsWorkOutTheGivenList()
        Dim pricingList As New DataSet("PricingList")
        Dim lines = pricingList.Tables.Add("Line")
        lines.Columns.Add("ProductCode")
        lines.Columns.Add("Quantity", GetType(Integer))
        lines.Rows.Add("HT-200", 3)
        Dim calcs = service.ReturnObvoRiaPricingCalcs("C1001", pricingList).Tables("Line").Rows(0)
        ' The line total is the unit price times the quantity: 21.6 × 3 = 64.8.
        Assert.Equal(21.6D, CDec(calcs!UnitPrice))
        Assert.Equal(64.8D, CDec(calcs!LineTotal))
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefusedWithASoapException()
        service.AuthHeaderVBValue.Password = "wrong"
        Assert.ThrowsAny(Of SoapException)(Function() service.ReturnERPCustomerInfo("C1001"))
    End Sub

    <Fact>
    Public Sub ExampleTakesTheServiceAddressFromItsConfig()
        Dim example = StandIn.Run("example/", "Example.exe", "webshop s3cret C1002 GS-310")
        Dim output = example.StandardOutput.ReadToEnd()
        ' Standard output is read to the end before waiting. Otherwise a full pipe buffer could
        ' block the child process, and the wait would never end.
        example.WaitForExit()
        Assert.Equal(0, example.ExitCode)
        Assert.Contains("Customer: CustID=C1002", output)
        Assert.Contains("Line: ProductCode=GS-310, Quantity=2, UnitPrice=31.90, LineTotal=63.80", output)
    End Sub

    <Fact>
    Public Sub AsyncCallRaisesCompletedWithTheResult()
        Dim done As New TaskCompletionSource(Of ReturnERPCustomerAddressesCompletedEventArgs)()
        AddHandler service.ReturnERPCustomerAddressesCompleted, Sub(sender, e) done.SetResult(e)
        service.ReturnERPCustomerAddressesAsync("C1002")
        ' Wait returns False after 10 seconds if Completed is never raised, which fails the test
        ' instead of hanging it.
        Assert.True(done.Task.Wait(10000))
        Assert.Equal(2, done.Task.Result.Result.Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub FailedAsyncCallHandsItsErrorToCompleted()
        Dim done As New TaskCompletionSource(Of ReturnERPCustomerInfoCompletedEventArgs)()
        AddHandler service.ReturnERPCustomerInfoCompleted, Sub(sender, e) done.SetResult(e)
        service.ReturnERPCustomerInfoAsync("C9999")
        Assert.True(done.Task.Wait(10000))
        Assert.IsType(Of SoapException)(done.Task.Result.Error)
        ' Reading Result of a failed call throws a TargetInvocationException that wraps Error.
        Assert.Throws(Of TargetInvocationException)(Function() done.Task.Result.Result)
    End Sub

    <Fact>
    Public Sub CancelAsyncCancelsAPendingCall()
        Dim silent As New TcpListener(IPAddress.Loopback, 0) ' takes the call and never answers
        silent.Start()
        ' Port 0 let the system pick a free port. The proxy's calls now go to a listener that
        ' accepts the connection but never replies.
        service.Url = "http://127.0.0.1:" & CType(silent.LocalEndpoint, IPEndPoint).Port & "/PMIWS/PMIWS.asmx"
        Dim done As New TaskCompletionSource(Of ReturnItemStockAndPricesCompletedEventArgs)()
        AddHandler service.ReturnItemStockAndPricesCompleted, Sub(sender, e) done.SetResult(e)
        Dim userState As New Object()
        service.ReturnItemStockAndPricesAsync("C1001", {"HT-100"}, userState)
        ' The userState object identifies which pending call to cancel. Cancelling right away
        ' catches the call while it still waits for a reply.
        service.CancelAsync(userState)
        Assert.True(done.Task.Wait(10000))
        Assert.True(done.Task.Result.Cancelled)
        silent.Stop()
    End Sub
End Class
