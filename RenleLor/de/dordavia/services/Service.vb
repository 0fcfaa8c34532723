' Client proxy of the program's services web service (getIP, sendReport, mindRev_DSC3), in the style of a generated web reference.
Option Strict Off
Option Explicit On

Namespace de.dordavia.services

    Public Delegate Sub sendReportCompletedEventHandler(ByVal sender As Object, ByVal e As sendReportCompletedEventArgs)

    Public Delegate Sub mindRev_DSC3CompletedEventHandler(ByVal sender As Object, ByVal e As mindRev_DSC3CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3074"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="DordaVia_Services"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private sendReportOperationCompleted As System.Threading.SendOrPostCallback

        Private mindRev_DSC3OperationCompleted As System.Threading.SendOrPostCallback

        Public Sub New()
            MyBase.New
            Me.Url = Global.RenleLor.My.MySettings.Default.StartmitNET20_de_dordavia_services_Service
        End Sub

        Public Event sendReportCompleted As sendReportCompletedEventHandler

        Public Event mindRev_DSC3Completed As mindRev_DSC3CompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("DordaVia_Services/mindRev_DSC3", RequestNamespace:="DordaVia_Services", ResponseNamespace:="DordaVia_Services", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function mindRev_DSC3() As Integer
            Dim results() As Object = Me.Invoke("mindRev_DSC3", New Object(-1) {})
            Return CType(results(0),Integer)
        End Function

        Public Sub mindRev_DSC3Async()
            If (Me.mindRev_DSC3OperationCompleted Is Nothing) Then
                Me.mindRev_DSC3OperationCompleted = AddressOf Me.OnmindRev_DSC3OperationCompleted
            End If
            Me.InvokeAsync("mindRev_DSC3", New Object(-1) {}, Me.mindRev_DSC3OperationCompleted, Nothing)
        End Sub

        Private Sub OnmindRev_DSC3OperationCompleted(ByVal arg As Object)
            If (Not (Me.mindRev_DSC3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent mindRev_DSC3Completed(Me, New mindRev_DSC3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("DordaVia_Services/getIP", RequestNamespace:="DordaVia_Services", ResponseNamespace:="DordaVia_Services", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getIP() As String
            Dim results() As Object = Me.Invoke("getIP", New Object(-1) {})
            Return CType(results(0),String)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("DordaVia_Services/sendReport", RequestNamespace:="DordaVia_Services", ResponseNamespace:="DordaVia_Services", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function sendReport(ByVal ip As String, ByVal guid As String, ByVal version As String, ByVal category As String, ByVal subject As String, ByVal text As String, ByVal fileName As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal file() As Byte, ByVal name As String, ByVal email As String) As String
            Dim results() As Object = Me.Invoke("sendReport", New Object() {ip, guid, version, category, subject, text, fileName, file, name, email})
            Return CType(results(0),String)
        End Function

        Public Overloads Sub sendReportAsync(ByVal ip As String, ByVal guid As String, ByVal version As String, ByVal category As String, ByVal subject As String, ByVal text As String, ByVal fileName As String, ByVal file() As Byte, ByVal name As String, ByVal email As String)
            Me.sendReportAsync(ip, guid, version, category, subject, text, fileName, file, name, email, Nothing)
        End Sub

        Public Overloads Sub sendReportAsync(ByVal ip As String, ByVal guid As String, ByVal version As String, ByVal category As String, ByVal subject As String, ByVal text As String, ByVal fileName As String, ByVal file() As Byte, ByVal name As String, ByVal email As String, ByVal userState As Object)
            If (Me.sendReportOperationCompleted Is Nothing) Then
                Me.sendReportOperationCompleted = AddressOf Me.OnsendReportOperationCompleted
            End If
            Me.InvokeAsync("sendReport", New Object() {ip, guid, version, category, subject, text, fileName, file, name, email}, Me.sendReportOperationCompleted, userState)
        End Sub

        Private Sub OnsendReportOperationCompleted(ByVal arg As Object)
            If (Not (Me.sendReportCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent sendReportCompleted(Me, New sendReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
    End Class

End Namespace
