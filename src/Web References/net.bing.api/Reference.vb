Option Strict On
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

'Proxy of the translation web service, with only the members that MainForm uses.
Namespace net.bing.api

    <WebServiceBinding(Name:="BingPortBinding", [Namespace]:=BingService.ServiceNamespace)> _
    Partial Public Class BingService
        Inherits SoapHttpClientProtocol

        ''' <summary>
        ''' One XML namespace serves the SOAP action of Search and every serialized type below, so
        ''' request and reply elements must carry it to be matched.
        ''' </summary>
        Public Const ServiceNamespace As String = "http://schemas.microsoft.com/LiveSearch/2008/03/Search"

        Public Sub New()
            MyBase.New()
            ' The endpoint is read from the application settings when the proxy is built, so the
            ' service address can change without touching this class.
            Me.Url = Global.EACtranslator.My.MySettings.Default.EACtranslator_net_bing_api_BingService
        End Sub

        ''' <summary>
        ''' Literal use with the bare parameter style makes the SearchRequest element itself the
        ''' SOAP body, with no wrapper element named after the method.
        ''' </summary>
        <SoapDocumentMethod(ServiceNamespace & "/Search", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)> _
        Public Function Search(<XmlElement("SearchRequest", [Namespace]:=ServiceNamespace)> ByVal parameters As SearchRequest) As <XmlElement("SearchResponse", [Namespace]:=ServiceNamespace)> SearchResponse
            ' Invoke serializes the request, posts it and returns the deserialized reply parts;
            ' the first and only part is the SearchResponse.
            Dim results() As Object = Me.Invoke("Search", New Object() {parameters})
            Return CType(results(0), SearchResponse)
        End Function

    End Class

    <XmlType([Namespace]:=BingService.ServiceNamespace)> _
    Partial Public Class SearchRequest
        Public AppId As String
        Public Query As String
        Public Sources() As SourceType
        Public Translation As TranslationRequest
    End Class

    <XmlType([Namespace]:=BingService.ServiceNamespace)> _
    Public Enum SourceType
        Translation
    End Enum

    <XmlType([Namespace]:=BingService.ServiceNamespace)> _
    Partial Public Class TranslationRequest
        Public SourceLanguage As String
        Public TargetLanguage As String
    End Class

    <XmlType([Namespace]:=BingService.ServiceNamespace)> _
    Partial Public Class SearchResponse
        ''' <summary>
        ''' A reply is read along Translation, then Results, then each TranslatedTerm, so a reply
        ''' without a Translation element leaves this field Nothing.
        ''' </summary>
        Public Translation As TranslationResponse
    End Class

    <XmlType([Namespace]:=BingService.ServiceNamespace)> _
    Partial Public Class TranslationResponse
        Public Results() As TranslationResult
    End Class

    <XmlType([Namespace]:=BingService.ServiceNamespace)> _
    Partial Public Class TranslationResult
        Public TranslatedTerm As String
    End Class

End Namespace
