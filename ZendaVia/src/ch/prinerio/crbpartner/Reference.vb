Option Strict Off
Option Explicit On

Namespace ch.prinerio.crbpartner
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PartnerService17Soap", [Namespace]:="http://www.crbnet.ch/crbox_partner")>  _
    Partial Public Class PartnerService17
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor sets up the SOAP-over-HTTP plumbing, so it must run before Url
            ' is assigned; edits in this generated proxy are overwritten when the web reference is
            ' updated, so extend it through the Partial class instead.
            MyBase.New
            ' The endpoint is read from application settings only once, here at construction, so
            ' changing the setting later does not redirect an instance that already exists.
            Me.Url = Global.ZendaVia.My.MySettings.Default.ZendaVia_ch_prinerio_crbpartner_PartnerService17
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.crbnet.ch/crbox_partner/loginWithLicenceUnlockInfo", RequestNamespace:="http://www.crbnet.ch/crbox_partner", ResponseNamespace:="http://www.crbnet.ch/crbox_partner", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function loginWithLicenceUnlockInfo(ByVal lui As String, ByVal signature As String) As Integer
            ' Invoke looks up the attributes of the method named by the first argument and maps
            ' the array to its parameters by position, so the array order must match the
            ' signature; a SOAP fault from the server surfaces as an exception here rather than as
            ' a result.
            Dim results() As Object = Me.Invoke("loginWithLicenceUnlockInfo", New Object() {lui, signature})
            ' results(0) holds the unwrapped return value; the Integer status is passed back to
            ' the caller without interpretation.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.crbnet.ch/crbox_partner/logout", RequestNamespace:="http://www.crbnet.ch/crbox_partner", ResponseNamespace:="http://www.crbnet.ch/crbox_partner", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub logout()
            ' New Object(-1) {} is a zero-length array because the operation takes no parameters;
            ' nothing in this class forces logout to follow loginWithLicenceUnlockInfo, or the
            ' downloads to follow a login.
            Me.Invoke("logout", New Object(-1) {})
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.crbnet.ch/crbox_partner/getBKPVersions", RequestNamespace:="http://www.crbnet.ch/crbox_partner", ResponseNamespace:="http://www.crbnet.ch/crbox_partner", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getBKPVersions(ByVal language As TLanguage) As Integer()
            ' The TLanguage value is sent as its enum member name in the SOAP body.
            Dim results() As Object = Me.Invoke("getBKPVersions", New Object() {language})
            ' The result is the list of version numbers for that language, suited as the version
            ' argument of downloadBKP.
            Return CType(results(0),Integer())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.crbnet.ch/crbox_partner/downloadBKP", RequestNamespace:="http://www.crbnet.ch/crbox_partner", ResponseNamespace:="http://www.crbnet.ch/crbox_partner", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function downloadBKP(ByVal language As TLanguage, ByVal version As Integer) As BKPStructure
            ' The version is sent exactly as given, with no check here against the list from
            ' getBKPVersions.
            Dim results() As Object = Me.Invoke("downloadBKP", New Object() {language, version})
            Return CType(results(0),BKPStructure)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.crbnet.ch/crbox_partner/getEBKPVersions", RequestNamespace:="http://www.crbnet.ch/crbox_partner", ResponseNamespace:="http://www.crbnet.ch/crbox_partner", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getEBKPVersions(ByVal classificationID As Integer, ByVal language As TLanguage) As Integer()
            ' classificationID comes before language here, the reverse of the order in
            ' getBKPVersions, and the array must follow this method's own parameter order.
            Dim results() As Object = Me.Invoke("getEBKPVersions", New Object() {classificationID, language})
            Return CType(results(0),Integer())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.crbnet.ch/crbox_partner/downloadEBKP", RequestNamespace:="http://www.crbnet.ch/crbox_partner", ResponseNamespace:="http://www.crbnet.ch/crbox_partner", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function downloadEBKP(ByVal classificationID As Integer, ByVal language As TLanguage, ByVal version As Integer) As eBKP_Structure
            ' All three arguments are positional, as in downloadBKP but with classificationID
            ' first.
            Dim results() As Object = Me.Invoke("downloadEBKP", New Object() {classificationID, language, version})
            ' The response body is deserialized into eBKP_Structure.
            Return CType(results(0),eBKP_Structure)
        End Function
    End Class
End Namespace
