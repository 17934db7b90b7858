' The library's one short example: signs in, calls the five PMIWS operations for one customer and
' prints each result. The service's address comes from App.config.
' Usage: mono Example.exe username password custID productCode...
Module Program
    Function Main(args() As String) As Integer
        Dim service As New PMIWS()
        ' The header object is attached to every call this proxy makes. With fewer than three
        ' arguments, this line or the next throws IndexOutOfRangeException, and the Catch below
        ' does not handle that exception.
        service.AuthHeaderVBValue = New AuthHeaderVB With {.Username = args(0), .Password = args(1)}
        Dim custID = args(2)
        ' Every argument after the third is a product code. With exactly three arguments the list
        ' is empty.
        Dim productList = args.Skip(3).ToArray()
        Try
            Show("Customer", service.ReturnERPCustomerInfo(custID))
            Dim addresses = service.ReturnERPCustomerAddresses(custID)
            Show("Addresses", addresses)
            ' Takes the ERPAddrID of the last address row: with two rows, that is index 1. If the
            ' customer has no addresses, the index is -1 and the lookup throws.
            Dim last = addresses.Tables(0).Rows(addresses.Tables(0).Rows.Count - 1)!ERPAddrID
            ' The same address ID is passed as both the billing and the shipping address.
            Show("Customer billed and shipped to address " & last, service.ReturnERPCustomerInfoNew(custID, last, last))
            Show("Stock and prices", service.ReturnItemStockAndPrices(custID, productList))

            Dim pricingList As New DataSet("PricingList")
            Dim lines = pricingList.Tables.Add("Line")
            lines.Columns.Add("ProductCode")
            lines.Columns.Add("Quantity", GetType(Integer))
            For Each code In productList
                ' Each listed product is priced for a quantity of 2. The example test expects that
                ' figure in the output.
                lines.Rows.Add(code, 2)
            Next
            ' The Async call returns at once, and its result arrives only through the Completed
            ' event. The handler stores the event arguments and signals this event, so Main can
            ' block until then.
            Dim done As New ManualResetEvent(False)
            Dim calcs As ReturnObvoRiaPricingCalcsCompletedEventArgs = Nothing
            AddHandler service.ReturnObvoRiaPricingCalcsCompleted,
                Sub(sender, e)
                    calcs = e
                    done.Set()
                End Sub
            service.ReturnObvoRiaPricingCalcsAsync(custID, pricingList)
            done.WaitOne()
            ' A failed async call does not throw; its exception arrives in Error. Rethrowing it
            ' here lets a SoapException reach the Catch.
            If calcs.Error IsNot Nothing Then Throw calcs.Error
            Show("Pricing calculation", calcs.Result)
        Catch ex As SoapException
            Console.Error.WriteLine("Error: " & ex.Message)
            Return 1
        End Try
        Return 0
    End Function

    Sub Show(title As String, result As DataSet)
        Console.WriteLine("== " & title)
        For Each table As DataTable In result.Tables
            For Each row As DataRow In table.Rows
                ' Prints one line per row as "Table: column=value, ...", for example "Line:
                ' ProductCode=GS-310, Quantity=2, ...". The example test matches that format.
                Console.WriteLine(table.TableName & ": " & String.Join(", ", table.Columns.Cast(Of DataColumn)().Select(Function(column) column.ColumnName & "=" & row(column).ToString())))
            Next
        Next
    End Sub
End Module
