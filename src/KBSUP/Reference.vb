' Client proxies for one SOAP web service, in two variants that expose the same four operations
' with the same signatures. Each operation comes as a blocking call plus a Begin/End pair for
' asynchronous use. Every call passes its arguments as an object array to the base class's Invoke
' or BeginInvoke, naming the operation by a string. The base class finds the matching method's
' SoapDocumentMethodAttribute, serializes the request and posts it to Url. The first element of
' the returned array is cast to String. The two classes differ only in their base class, and they
' share no state.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace KBSUP
    
    ''' <summary>
    ''' This variant inherits the Web Services Enhancements 2 client protocol, so its messages go
    ''' through that library's filter pipeline; the operations themselves are the same as in KBSUP
    ''' below.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="KBSUPSoap", [Namespace]:="http://tempuri.org/KBS_Tesis/KBSUP"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class KBSUPWse
        Inherits Microsoft.Web.Services2.WebServicesClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Every call reads Url, so to reach another server, assign Url after construction and
            ' before the first call.
            Me.Url = "http://localhost/KBS_Tesis/WEBSERVIS/KBSUP.asmx"
        End Sub
        
        ''' <summary>
        ''' Invoke looks up the method whose name matches its string argument to read this
        ''' attribute, so renaming the method without also changing the string breaks the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KBS_Tesis/KBSUP/Test", RequestNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", ResponseNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Test() As String
            ' The zero-length array means the operation sends no parameters; Invoke blocks until
            ' the response arrives and surfaces a SOAP fault as an exception.
            Dim results() As Object = Me.Invoke("Test", New Object(-1) {})
            ' The response's return value is element 0; with Option Strict Off, CType converts it,
            ' and a nil result comes back as Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' This returns at once; the callback runs when the response is ready, and asyncState rides
        ''' along on the IAsyncResult it receives.
        ''' </summary>
        Public Function BeginTest(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Test", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The IAsyncResult must come from BeginTest on this same instance; EndInvoke waits if the
        ''' call is unfinished and rethrows any fault here rather than in the callback.
        ''' </summary>
        Public Function EndTest(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same request shape as Test, without parameters, under its own SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KBS_Tesis/KBSUP/Versiyon", RequestNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", ResponseNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Versiyon() As String
            Dim results() As Object = Me.Invoke("Versiyon", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same asynchronous pattern as BeginTest, and it must be paired with EndVersiyon.
        ''' </summary>
        Public Function BeginVersiyon(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Versiyon", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndVersiyon(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' This operation takes no arguments; GunlukListeGonder2 is the variant that carries data.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KBS_Tesis/KBSUP/GunlukListeGonder", RequestNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", ResponseNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GunlukListeGonder() As String
            Dim results() As Object = Me.Invoke("GunlukListeGonder", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGunlukListeGonder(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GunlukListeGonder", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGunlukListeGonder(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KBS_Tesis/KBSUP/GunlukListeGonder2", RequestNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", ResponseNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GunlukListeGonder2(ByVal username As String, ByVal password As String, ByVal liste As String) As String
            ' The array order must match the parameter order, because the values are serialized
            ' positionally into the wrapped request as username, password, liste.
            Dim results() As Object = Me.Invoke("GunlukListeGonder2", New Object() {username, password, liste})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGunlukListeGonder2(ByVal username As String, ByVal password As String, ByVal liste As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The argument array must have the same order as in the blocking call; callback and
            ' asyncState are passed through unchanged.
            Return Me.BeginInvoke("GunlukListeGonder2", New Object() {username, password, liste}, callback, asyncState)
        End Function
        
        Public Function EndGunlukListeGonder2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Result extraction is identical to the blocking call, so both paths yield the same
            ' String.
            Return CType(results(0),String)
        End Function
    End Class
    
    ''' <summary>
    ''' This variant uses the standard SOAP-over-HTTP client with no enhancements pipeline; its
    ''' binding name matches the one above, so both describe the same contract.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="KBSUPSoap", [Namespace]:="http://tempuri.org/KBS_Tesis/KBSUP")>  _
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class KBSUP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Same default endpoint as the other class, so changing one does not change the other.
            Me.Url = "http://localhost/KBS_Tesis/WEBSERVIS/KBSUP.asmx"
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KBS_Tesis/KBSUP/Test", RequestNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", ResponseNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Test() As String
            ' With no parameters, Invoke sends an empty wrapped request element.
            Dim results() As Object = Me.Invoke("Test", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginTest(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the call without blocking; pair it with EndTest on this instance.
            Return Me.BeginInvoke("Test", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndTest(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Any fault raised by the service is rethrown from EndInvoke here.
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KBS_Tesis/KBSUP/Versiyon", RequestNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", ResponseNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Versiyon() As String
            ' The operation name string must stay in step with the method name, as in the other
            ' class.
            Dim results() As Object = Me.Invoke("Versiyon", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginVersiyon(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The returned IAsyncResult is what EndVersiyon must receive.
            Return Me.BeginInvoke("Versiyon", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndVersiyon(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 of the response array holds the string the service returned.
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KBS_Tesis/KBSUP/GunlukListeGonder", RequestNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", ResponseNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GunlukListeGonder() As String
            ' Blocks until the service answers.
            Dim results() As Object = Me.Invoke("GunlukListeGonder", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGunlukListeGonder(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of GunlukListeGonder; completion is reported through callback.
            Return Me.BeginInvoke("GunlukListeGonder", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGunlukListeGonder(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Waits if the call has not finished yet, then returns the string result.
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KBS_Tesis/KBSUP/GunlukListeGonder2", RequestNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", ResponseNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GunlukListeGonder2(ByVal username As String, ByVal password As String, ByVal liste As String) As String
            ' Arguments are serialized in array order, so username, password and liste must keep
            ' this sequence.
            Dim results() As Object = Me.Invoke("GunlukListeGonder2", New Object() {username, password, liste})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGunlukListeGonder2(ByVal username As String, ByVal password As String, ByVal liste As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same positional argument order as the blocking call, followed by the callback and
            ' state.
            Return Me.BeginInvoke("GunlukListeGonder2", New Object() {username, password, liste}, callback, asyncState)
        End Function
        
        Public Function EndGunlukListeGonder2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Converts the returned value to String, which is Nothing if the service returned nil.
            Return CType(results(0),String)
        End Function
    End Class
End Namespace
