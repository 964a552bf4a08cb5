'------------------------------------------------------------------------------
' Proxy of the MelriVik update service (web reference Service_RenmeTor). Its Url comes from
' My.Settings.MelriVik_Service_RenmeTor_SearchProviderInfo.
'------------------------------------------------------------------------------
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Services.Description

Namespace Service_RenmeTor

    <System.Web.Services.WebServiceBindingAttribute(Name:="SearchProviderInfoSoap", [Namespace]:="http://tempuri.org/")> _
    Partial Public Class SearchProviderInfo
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Each new proxy copies the service address from the application settings when it is
        ''' built, so a changed setting reaches only proxies created afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.Url = Global.MelriVik.My.MySettings.Default.MelriVik_Service_RenmeTor_SearchProviderInfo
        End Sub

        <SoapDocumentMethodAttribute("http://tempuri.org/GetMelriVikAddBottom", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function GetMelriVikAddBottom(ByVal key As String, ByVal locale As Integer) As String
            ' Invoke serializes the arguments in this array's order against the method's
            ' parameters and blocks until the reply. Element 0 of the results is the return value.
            ' Invoke throws a SoapException when the service answers with a SOAP fault, and a
            ' WebException when the request itself fails.
            Dim results() As Object = Me.Invoke("GetMelriVikAddBottom", New Object() {key, locale})
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Unlike GetMelriVikAddBottom, both DataSet calls take the locale first and the key
        ''' second, so the arguments must be passed in that order.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://tempuri.org/GetSelectProviderDatset", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function GetSelectProviderDatset(ByVal locale As Integer, ByVal key As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetSelectProviderDatset", New Object() {locale, key})
            ' The DataSet is rebuilt from the schema and diffgram in the response. An empty result
            ' passes through CType as Nothing.
            Return CType(results(0), System.Data.DataSet)
        End Function

        <SoapDocumentMethodAttribute("http://tempuri.org/GetProviderDatset", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function GetProviderDatset(ByVal locale As Integer, ByVal key As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetProviderDatset", New Object() {locale, key})
            Return CType(results(0), System.Data.DataSet)
        End Function
    End Class
End Namespace
