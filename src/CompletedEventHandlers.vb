' Delegate types giving the signature for completion notifications of asynchronous web service
' operations; each takes the sender and an event-args object specific to its operation, through
' which subscribers read that call's outcome.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
Public Delegate Sub ReturnERPCustomerAddressesCompletedEventHandler(ByVal sender As Object, ByVal e As ReturnERPCustomerAddressesCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
Public Delegate Sub ReturnERPCustomerInfoCompletedEventHandler(ByVal sender As Object, ByVal e As ReturnERPCustomerInfoCompletedEventArgs)

''' <summary>
''' This is kept separate from the ReturnERPCustomerInfo handler above because its args type
''' differs, so handlers for the two operations are not interchangeable.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
Public Delegate Sub ReturnERPCustomerInfoNewCompletedEventHandler(ByVal sender As Object, ByVal e As ReturnERPCustomerInfoNewCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
Public Delegate Sub ReturnItemStockAndPricesCompletedEventHandler(ByVal sender As Object, ByVal e As ReturnItemStockAndPricesCompletedEventArgs)

''' <summary>
''' As with the others, e is declared with this operation's own args type rather than a general
''' EventArgs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
Public Delegate Sub ReturnObvoRiaPricingCalcsCompletedEventHandler(ByVal sender As Object, ByVal e As ReturnObvoRiaPricingCalcsCompletedEventArgs)
