' Stand-in for the supplier's PMIWS SOAP 1.1 service (document/literal), so that the client in src/
' can be run on this machine. It answers the five operations of src/Reference.vb from the data in
' PMIWS.xml beside it, checks the AuthHeaderVB header and answers a refused call with a SOAP fault.
' Start: mono PMIWS.exe [prefix], by default http://127.0.0.1:8377/PMIWS/
Module Service
    Const Ns As String = "http://supplier.example/PMIWS/PMIWS"
    Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly Data As New DataSet()

    Sub Main(args() As String)
        Data.ReadXml(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PMIWS.xml"))
        Dim listener As New HttpListener()
        listener.Prefixes.Add(If(args.Length > 0, args(0), "http://127.0.0.1:8377/PMIWS/"))
        listener.Start()
        Console.WriteLine("PMIWS stand-in listening at " & listener.Prefixes.First())
        Do
            Answer(listener.GetContext())
        Loop
    End Sub

    Sub Answer(context As HttpListenerContext)
        Dim request As New XmlDocument()
        Dim names As New XmlNamespaceManager(request.NameTable)
        names.AddNamespace("soap", SoapNs)
        names.AddNamespace("p", Ns)
        Dim op As XmlElement = Nothing
        Dim result As DataSet = Nothing
        Dim fault As Exception = Nothing
        Try
            request.Load(context.Request.InputStream)
            op = request.SelectSingleNode("/soap:Envelope/soap:Body/p:*", names)
            CheckAccount(request.SelectSingleNode("/soap:Envelope/soap:Header/p:AuthHeaderVB", names))
            result = Run(op)
        Catch ex As Exception
            fault = ex
        End Try
        context.Response.StatusCode = If(fault Is Nothing, 200, 500)
        context.Response.ContentType = "text/xml; charset=utf-8"
        Using writer = XmlWriter.Create(context.Response.OutputStream, New XmlWriterSettings With {.Encoding = New UTF8Encoding(False)})
            writer.WriteStartElement("soap", "Envelope", SoapNs)
            writer.WriteStartElement("Body", SoapNs)
            If fault Is Nothing Then
                writer.WriteStartElement(op.LocalName & "Response", Ns)
                writer.WriteStartElement(op.LocalName & "Result", Ns)
                result.WriteXmlSchema(writer)
                result.WriteXml(writer, XmlWriteMode.DiffGram)
            Else
                writer.WriteStartElement("Fault", SoapNs)
                writer.WriteElementString("faultcode", "soap:Client")
                writer.WriteElementString("faultstring", fault.Message)
                If Not TypeOf fault Is UnauthorizedAccessException Then writer.WriteElementString("detail", "") ' a fault of the body, not of the header
            End If
            writer.WriteEndDocument()
        End Using
        context.Response.Close()
    End Sub

    Sub CheckAccount(header As XmlElement)
        If header Is Nothing OrElse Not Rows("Account", "Username", header("Username", Ns)?.InnerText).
                Any(Function(account) account!Password = header("Password", Ns)?.InnerText) Then
            Throw New UnauthorizedAccessException("Access denied: unknown username or wrong password.")
        End If
    End Sub

    Function Run(op As XmlElement) As DataSet
        Dim custID = op("custID", Ns).InnerText
        Dim customer = Rows("Customer", "CustID", custID).FirstOrDefault()
        If customer Is Nothing Then Throw New ArgumentException("Unknown customer " & custID & ".")
        Dim result As New DataSet(op.LocalName)
        Select Case op.LocalName
            Case "ReturnERPCustomerInfo", "ReturnERPCustomerInfoNew"
                Dim chosen = op.LocalName.EndsWith("New")
                Copy(result, "Customer", "Customer", {customer})
                Copy(result, "Address", "BillingAddress", {Address(customer, If(chosen, op("billERPAddrID", Ns).InnerText, customer!BillERPAddrID))})
                Copy(result, "Address", "ShippingAddress", {Address(customer, If(chosen, op("shipERPAddrID", Ns).InnerText, customer!ShipERPAddrID))})
            Case "ReturnERPCustomerAddresses"
                Copy(result, "Address", "Address", Rows("Address", "CustID", custID))
            Case "ReturnItemStockAndPrices"
                Dim codes = op("productList", Ns).ChildNodes.Cast(Of XmlNode)().Select(Function(code) code.InnerText).ToList()
                Dim items = Copy(result, "Item", "Item", Data.Tables("Item").Rows.Cast(Of DataRow)().Where(Function(item) codes.Contains(item!ProductCode)))
                items.Columns.Add("CustomerPrice", GetType(Decimal))
                For Each item As DataRow In items.Rows
                    item!CustomerPrice = Price(customer, item)
                Next
            Case "ReturnObvoRiaPricingCalcs"
                Dim list = op("erpPricingList", Ns)
                result.ReadXmlSchema(New XmlNodeReader(list.ChildNodes(0)))
                result.ReadXml(New XmlNodeReader(list.ChildNodes(1)), XmlReadMode.DiffGram)
                Dim lines = result.Tables(0)
                lines.Columns.Add("UnitPrice", GetType(Decimal))
                lines.Columns.Add("LineTotal", GetType(Decimal))
                For Each line As DataRow In lines.Rows
                    Dim item = Rows("Item", "ProductCode", line!ProductCode).FirstOrDefault()
                    If item Is Nothing Then Throw New ArgumentException("Unknown item " & line!ProductCode & ".")
                    line!UnitPrice = Price(customer, item)
                    line!LineTotal = line!UnitPrice * Convert.ToDecimal(line!Quantity, CultureInfo.InvariantCulture)
                Next
            Case Else
                Throw New ArgumentException("Unknown operation " & op.LocalName & ".")
        End Select
        result.AcceptChanges()
        Return result
    End Function

    Function Rows(table As String, column As String, value As String) As IEnumerable(Of DataRow)
        Return Data.Tables(table).Rows.Cast(Of DataRow)().Where(Function(row) row(column) = value)
    End Function

    Function Address(customer As DataRow, erpAddrID As String) As DataRow
        Dim found = Rows("Address", "ERPAddrID", erpAddrID).FirstOrDefault(Function(row) row!CustID = customer!CustID)
        If found Is Nothing Then Throw New ArgumentException("Address " & erpAddrID & " is not one of customer " & customer!CustID & "'s addresses.")
        Return found
    End Function

    ' The customer's price: list price less the customer's discount (per cent), to the cent.
    Function Price(customer As DataRow, item As DataRow) As Decimal
        Dim listPrice = Convert.ToDecimal(item!ListPrice, CultureInfo.InvariantCulture)
        Return Math.Round(listPrice * (100 - Convert.ToDecimal(customer!Discount, CultureInfo.InvariantCulture)) / 100, 2)
    End Function

    Function Copy(target As DataSet, source As String, name As String, rows As IEnumerable(Of DataRow)) As DataTable
        Dim table = Data.Tables(source).Clone()
        table.TableName = name
        For Each row In rows
            table.ImportRow(row)
        Next
        target.Tables.Add(table)
        Return table
    End Function
End Module
