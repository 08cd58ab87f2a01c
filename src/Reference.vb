Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Acts as a SOAP client for a ticker service that returns a DataSet and accepts one back. Each
''' operation can block through Invoke or run through InvokeAsync, whose completion callback raises
''' the matching Completed event. The fetch path wraps the raw response array in
''' GetTickerDataCompletedEventArgs, which casts the first value only when Result is read.
''' </summary>
<WebServiceBinding([Namespace]:="http://tempuri.org/")>  _
Public Class TickerService
    Inherits SoapHttpClientProtocol
    
    Public Event GetTickerDataCompleted As GetTickerDataCompletedEventHandler
    
    Public Event SetTickerDataCompleted As SetTickerDataCompletedEventHandler
    
    <SoapDocumentMethod()>  _
    Public Function GetTickerData() As DataSet
        ' Invoke returns the response values as an array, and the data set sits in slot 0; the
        ' empty argument array matches an operation that takes no parameters.
        Return CType(Me.Invoke("GetTickerData", New Object(-1) {})(0),DataSet)
    End Function
    
    Public Sub GetTickerDataAsync(ByVal userState As Object)
        ' userState is carried through to the completion event unchanged, so a caller with several
        ' requests in flight can tell which reply is which.
        Me.InvokeAsync("GetTickerData", New Object(-1) {}, AddressOf Me.OnGetTickerDataCompleted, userState)
    End Sub
    
    Private Sub OnGetTickerDataCompleted(ByVal e As InvokeCompletedEventArgs)
        ' Results are handed over unconverted, so a failed or cancelled call can still raise the
        ' event without a cast error.
        RaiseEvent GetTickerDataCompleted(Me, New GetTickerDataCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
    End Sub
    
    <SoapDocumentMethod()>  _
    Public Sub SetTickerData(ByVal data As DataSet)
        ' The response array from Invoke is discarded because this operation returns nothing.
        Me.Invoke("SetTickerData", New Object() {data})
    End Sub
    
    Public Sub SetTickerDataAsync(ByVal data As DataSet, ByVal userState As Object)
        Me.InvokeAsync("SetTickerData", New Object() {data}, AddressOf Me.OnSetTickerDataCompleted, userState)
    End Sub
    
    Private Sub OnSetTickerDataCompleted(ByVal e As InvokeCompletedEventArgs)
        RaiseEvent SetTickerDataCompleted(Me, New AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
    End Sub
End Class

''' <summary>
''' Saving returns no data, so the base event arguments are enough here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4927")>  _
Public Delegate Sub SetTickerDataCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4927")>  _
Public Delegate Sub GetTickerDataCompletedEventHandler(ByVal sender As Object, ByVal e As GetTickerDataCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4927"),  _
 System.Diagnostics.DebuggerStepThrough(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetTickerDataCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the raw response values; only the first one is read.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend keeps construction inside this assembly, where the completion callback builds it.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As System.Data.DataSet
        Get
            ' Throws if the call failed or was cancelled, so handlers should check Error and
            ' Cancelled before reading Result.
            Me.RaiseExceptionIfNecessary
            ' The data set is expected in the first slot of results; any other type there
            ' raises InvalidCastException.
            Return CType(Me.results(0),System.Data.DataSet)
        End Get
    End Property
End Class
