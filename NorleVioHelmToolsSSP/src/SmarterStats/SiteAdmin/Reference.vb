' Client proxy for a remote SOAP web service that administers statistics sites. Each call packs
' its arguments into an object array in the order of the service's wrapped document/literal
' message, sends it through the base SoapHttpClientProtocol, and casts the first returned element
' to one of the result classes declared below. Every operation has three forms: a blocking call, a
' Begin form that starts the request and returns an IAsyncResult, and an End form that must be
' handed that same IAsyncResult to collect the reply. The endpoint is fixed when the proxy is
' constructed, and every reply class carries a success flag, a numeric code and a message.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SmarterStats.SiteAdmin
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these proxy methods, and DesignerCategory
    ''' "code" makes the designer open the class as code. WebServiceBinding names the binding that
    ''' every SoapDocumentMethod attribute in the class belongs to.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SiteAdminSoap", [Namespace]:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx")>  _
    Public Class SiteAdmin
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Chooses the endpoint once, at construction; callers can still assign Url afterwards to
        ''' target another server.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The setting is looked up by this exact key string, so renaming the key in
            ' configuration silently falls back to the default below.
            Dim urlSetting As String = System.Configuration.ConfigurationSettings.AppSettings("SSPCOMPlus.SmarterStats.SiteAdmin.SiteAdmin")
            ' Any entry that exists wins, even an empty one, which leaves Url as an empty string
            ' rather than the default.
            If (Not (urlSetting) Is Nothing) Then
                ' Concatenating with an empty string yields the setting's text unchanged.
                Me.Url = String.Concat(urlSetting, "")
            Else
                ' Used only when the configuration has no entry for the key: a loopback address on
                ' port 9999.
                Me.Url = "http://127.0.0.1:9999/Services/SiteAdmin.asmx"
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAP action and both namespaces must match the service exactly. Wrapped style puts
        ''' the parameters as child elements of one AddSite element, named after the parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/SiteAdmin.asmx/AddSite", RequestNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddSite(ByVal authUserName As String, ByVal authPassword As String, ByVal soUserName As String, ByVal soPassword As String, ByVal soFirstName As String, ByVal soLastName As String, ByVal ServerID As Integer, ByVal SiteID As Integer, ByVal DomainName As String, ByVal LogDirectory As String, ByVal LogFormat As String, ByVal LogWildcard As String, ByVal LogDaysBeforeDelete As Integer, ByVal SmarterLogDirectory As String, ByVal SmarterLogMonthsBeforeDelete As Integer, ByVal ExportPath As String, ByVal ExportPathURL As String, ByVal TimeZoneID As Integer) As GenericResult
            ' Invoke matches array entries to parameters by position, so these 18 values must stay
            ' in signature order. A SOAP fault raises an exception here instead of returning.
            Dim results() As Object = Me.Invoke("AddSite", New Object() {authUserName, authPassword, soUserName, soPassword, soFirstName, soLastName, ServerID, SiteID, DomainName, LogDirectory, LogFormat, LogWildcard, LogDaysBeforeDelete, SmarterLogDirectory, SmarterLogMonthsBeforeDelete, ExportPath, ExportPathURL, TimeZoneID})
            ' results(0) holds the deserialized return element; out or ByRef values would follow
            ' it, but this operation has none.
            Return CType(results(0),GenericResult)
        End Function
        
        ''' <summary>
        ''' Sends the same 18-value array as AddSite without blocking; callback and asyncState pass
        ''' through unchanged to BeginInvoke and come back on the IAsyncResult.
        ''' </summary>
        Public Function BeginAddSite(ByVal authUserName As String, ByVal authPassword As String, ByVal soUserName As String, ByVal soPassword As String, ByVal soFirstName As String, ByVal soLastName As String, ByVal ServerID As Integer, ByVal SiteID As Integer, ByVal DomainName As String, ByVal LogDirectory As String, ByVal LogFormat As String, ByVal LogWildcard As String, ByVal LogDaysBeforeDelete As Integer, ByVal SmarterLogDirectory As String, ByVal SmarterLogMonthsBeforeDelete As Integer, ByVal ExportPath As String, ByVal ExportPathURL As String, ByVal TimeZoneID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddSite", New Object() {authUserName, authPassword, soUserName, soPassword, soFirstName, soLastName, ServerID, SiteID, DomainName, LogDirectory, LogFormat, LogWildcard, LogDaysBeforeDelete, SmarterLogDirectory, SmarterLogMonthsBeforeDelete, ExportPath, ExportPathURL, TimeZoneID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the request started by BeginAddSite completes, then rethrows any error it
        ''' hit or returns its reply.
        ''' </summary>
        Public Function EndAddSite(ByVal asyncResult As System.IAsyncResult) As GenericResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),GenericResult)
        End Function
        
        ''' <summary>
        ''' Differs from AddSite by dropping LogDirectory and adding the FTP and proxy settings as
        ''' parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/SiteAdmin.asmx/AddSiteWithFTP", RequestNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddSiteWithFTP(ByVal authUserName As String, ByVal authPassword As String, ByVal soUserName As String, ByVal soPassword As String, ByVal soFirstName As String, ByVal soLastName As String, ByVal ServerID As Integer, ByVal SiteID As Integer, ByVal DomainName As String, ByVal LogFormat As String, ByVal LogWildcard As String, ByVal LogDaysBeforeDelete As Integer, ByVal SmarterLogDirectory As String, ByVal SmarterLogMonthsBeforeDelete As Integer, ByVal ExportPath As String, ByVal ExportPathURL As String, ByVal TimeZoneID As Integer, ByVal Directory As String, ByVal ProxyType As String, ByVal ProxyAddress As String, ByVal ProxyPort As Integer, ByVal ProxyUserName As String, ByVal ProxyPassword As String, ByVal Server As String, ByVal Port As Integer, ByVal Username As String, ByVal Password As String, ByVal IntervalHours As Integer) As GenericResult
            ' The 28 values go out in signature order: the FTP Directory and proxy fields come
            ' before Server, Port and the credentials. This order differs from the order of the
            ' ftp_ fields in SiteInfo, so it must follow this signature.
            Dim results() As Object = Me.Invoke("AddSiteWithFTP", New Object() {authUserName, authPassword, soUserName, soPassword, soFirstName, soLastName, ServerID, SiteID, DomainName, LogFormat, LogWildcard, LogDaysBeforeDelete, SmarterLogDirectory, SmarterLogMonthsBeforeDelete, ExportPath, ExportPathURL, TimeZoneID, Directory, ProxyType, ProxyAddress, ProxyPort, ProxyUserName, ProxyPassword, Server, Port, Username, Password, IntervalHours})
            Return CType(results(0),GenericResult)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of AddSiteWithFTP with the identical 28-value array; the result is
        ''' collected with EndAddSiteWithFTP.
        ''' </summary>
        Public Function BeginAddSiteWithFTP(ByVal authUserName As String, ByVal authPassword As String, ByVal soUserName As String, ByVal soPassword As String, ByVal soFirstName As String, ByVal soLastName As String, ByVal ServerID As Integer, ByVal SiteID As Integer, ByVal DomainName As String, ByVal LogFormat As String, ByVal LogWildcard As String, ByVal LogDaysBeforeDelete As Integer, ByVal SmarterLogDirectory As String, ByVal SmarterLogMonthsBeforeDelete As Integer, ByVal ExportPath As String, ByVal ExportPathURL As String, ByVal TimeZoneID As Integer, ByVal Directory As String, ByVal ProxyType As String, ByVal ProxyAddress As String, ByVal ProxyPort As Integer, ByVal ProxyUserName As String, ByVal ProxyPassword As String, ByVal Server As String, ByVal Port As Integer, ByVal Username As String, ByVal Password As String, ByVal IntervalHours As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddSiteWithFTP", New Object() {authUserName, authPassword, soUserName, soPassword, soFirstName, soLastName, ServerID, SiteID, DomainName, LogFormat, LogWildcard, LogDaysBeforeDelete, SmarterLogDirectory, SmarterLogMonthsBeforeDelete, ExportPath, ExportPathURL, TimeZoneID, Directory, ProxyType, ProxyAddress, ProxyPort, ProxyUserName, ProxyPassword, Server, Port, Username, Password, IntervalHours}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must receive the IAsyncResult from BeginAddSiteWithFTP; passing one from another Begin
        ''' call gives a reply cast to the wrong shape or an error.
        ''' </summary>
        Public Function EndAddSiteWithFTP(ByVal asyncResult As System.IAsyncResult) As GenericResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),GenericResult)
        End Function
        
        ''' <summary>
        ''' Takes no owner, name or server arguments; SiteID selects the site, and the remaining 11
        ''' values after the two credentials carry its settings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/SiteAdmin.asmx/UpdateSite", RequestNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateSite(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal DomainName As String, ByVal LogDirectory As String, ByVal LogFormat As String, ByVal LogWildcard As String, ByVal LogDaysBeforeDelete As Integer, ByVal SmarterLogDirectory As String, ByVal SmarterLogMonthsBeforeDelete As Integer, ByVal ExportPath As String, ByVal ExportPathURL As String, ByVal TimeZoneID As Integer) As GenericResult
            ' The 13 values follow the signature order, with SiteID third, right after the
            ' credentials.
            Dim results() As Object = Me.Invoke("UpdateSite", New Object() {authUserName, authPassword, SiteID, DomainName, LogDirectory, LogFormat, LogWildcard, LogDaysBeforeDelete, SmarterLogDirectory, SmarterLogMonthsBeforeDelete, ExportPath, ExportPathURL, TimeZoneID})
            Return CType(results(0),GenericResult)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of UpdateSite, sending the same 13 values.
        ''' </summary>
        Public Function BeginUpdateSite(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal DomainName As String, ByVal LogDirectory As String, ByVal LogFormat As String, ByVal LogWildcard As String, ByVal LogDaysBeforeDelete As Integer, ByVal SmarterLogDirectory As String, ByVal SmarterLogMonthsBeforeDelete As Integer, ByVal ExportPath As String, ByVal ExportPathURL As String, ByVal TimeZoneID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UpdateSite", New Object() {authUserName, authPassword, SiteID, DomainName, LogDirectory, LogFormat, LogWildcard, LogDaysBeforeDelete, SmarterLogDirectory, SmarterLogMonthsBeforeDelete, ExportPath, ExportPathURL, TimeZoneID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the GenericResult for a request started by BeginUpdateSite.
        ''' </summary>
        Public Function EndUpdateSite(ByVal asyncResult As System.IAsyncResult) As GenericResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),GenericResult)
        End Function
        
        ''' <summary>
        ''' Removes a site by numeric ID; DeleteFiles is sent as a plain boolean element, and what
        ''' the service removes for it is decided remotely.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/SiteAdmin.asmx/DeleteSite", RequestNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteSite(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal DeleteFiles As Boolean) As GenericResult
            ' Four values: the two credentials, SiteID and DeleteFiles, in that order.
            Dim results() As Object = Me.Invoke("DeleteSite", New Object() {authUserName, authPassword, SiteID, DeleteFiles})
            Return CType(results(0),GenericResult)
        End Function
        
        ''' <summary>
        ''' Starts DeleteSite without waiting; pair it with EndDeleteSite.
        ''' </summary>
        Public Function BeginDeleteSite(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal DeleteFiles As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteSite", New Object() {authUserName, authPassword, SiteID, DeleteFiles}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the delete request finishes and returns its GenericResult.
        ''' </summary>
        Public Function EndDeleteSite(ByVal asyncResult As System.IAsyncResult) As GenericResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),GenericResult)
        End Function
        
        ''' <summary>
        ''' Same request shape as DeleteSite, except the site is named by a string instead of an ID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/SiteAdmin.asmx/DeleteSiteByName", RequestNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteSiteByName(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteName As String, ByVal DeleteFiles As Boolean) As GenericResult
            ' The SiteName string takes the third position, where DeleteSite sends SiteID.
            Dim results() As Object = Me.Invoke("DeleteSiteByName", New Object() {authUserName, authPassword, SiteName, DeleteFiles})
            Return CType(results(0),GenericResult)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of DeleteSiteByName.
        ''' </summary>
        Public Function BeginDeleteSiteByName(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteName As String, ByVal DeleteFiles As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteSiteByName", New Object() {authUserName, authPassword, SiteName, DeleteFiles}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the GenericResult for BeginDeleteSiteByName.
        ''' </summary>
        Public Function EndDeleteSiteByName(ByVal asyncResult As System.IAsyncResult) As GenericResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),GenericResult)
        End Function
        
        ''' <summary>
        ''' Returns every site in one SiteInfoArrayResult; IncludeDetails is passed through as a
        ''' flag, and how much of each SiteInfo the service fills is up to the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/SiteAdmin.asmx/GetAllSites", RequestNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllSites(ByVal authUserName As String, ByVal authPassword As String, ByVal IncludeDetails As Boolean) As SiteInfoArrayResult
            ' The reply's Sites array can be Nothing when the service sends no Sites element, so
            ' callers should check it before looping.
            Dim results() As Object = Me.Invoke("GetAllSites", New Object() {authUserName, authPassword, IncludeDetails})
            Return CType(results(0),SiteInfoArrayResult)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of GetAllSites.
        ''' </summary>
        Public Function BeginGetAllSites(ByVal authUserName As String, ByVal authPassword As String, ByVal IncludeDetails As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetAllSites", New Object() {authUserName, authPassword, IncludeDetails}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the SiteInfoArrayResult for BeginGetAllSites.
        ''' </summary>
        Public Function EndGetAllSites(ByVal asyncResult As System.IAsyncResult) As SiteInfoArrayResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SiteInfoArrayResult)
        End Function
        
        ''' <summary>
        ''' Like GetAllSites, but with a ServerID sent before IncludeDetails to limit the list to
        ''' one server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/SiteAdmin.asmx/GetSitesForServer", RequestNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSitesForServer(ByVal authUserName As String, ByVal authPassword As String, ByVal ServerID As Integer, ByVal IncludeDetails As Boolean) As SiteInfoArrayResult
            ' The four values go out as the two credentials, ServerID and IncludeDetails.
            Dim results() As Object = Me.Invoke("GetSitesForServer", New Object() {authUserName, authPassword, ServerID, IncludeDetails})
            Return CType(results(0),SiteInfoArrayResult)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of GetSitesForServer.
        ''' </summary>
        Public Function BeginGetSitesForServer(ByVal authUserName As String, ByVal authPassword As String, ByVal ServerID As Integer, ByVal IncludeDetails As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetSitesForServer", New Object() {authUserName, authPassword, ServerID, IncludeDetails}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the SiteInfoArrayResult for BeginGetSitesForServer.
        ''' </summary>
        Public Function EndGetSitesForServer(ByVal asyncResult As System.IAsyncResult) As SiteInfoArrayResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SiteInfoArrayResult)
        End Function
        
        ''' <summary>
        ''' Returns one site as a SiteInfoResult whose Site field carries the details.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/SiteAdmin.asmx/GetSite", RequestNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSite(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer) As SiteInfoResult
            ' Three values: the two credentials and SiteID.
            Dim results() As Object = Me.Invoke("GetSite", New Object() {authUserName, authPassword, SiteID})
            Return CType(results(0),SiteInfoResult)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of GetSite.
        ''' </summary>
        Public Function BeginGetSite(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetSite", New Object() {authUserName, authPassword, SiteID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the SiteInfoResult for BeginGetSite.
        ''' </summary>
        Public Function EndGetSite(ByVal asyncResult As System.IAsyncResult) As SiteInfoResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SiteInfoResult)
        End Function
        
        ''' <summary>
        ''' Sends the same three values and gets the same reply type as GetSite; only the operation
        ''' name and SOAP action differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/SiteAdmin.asmx/GetSiteStatus", RequestNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSiteStatus(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer) As SiteInfoResult
            ' The SiteStatus field of the returned SiteInfo is the one a status query is expected
            ' to fill; which other fields come back is decided by the service.
            Dim results() As Object = Me.Invoke("GetSiteStatus", New Object() {authUserName, authPassword, SiteID})
            Return CType(results(0),SiteInfoResult)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of GetSiteStatus.
        ''' </summary>
        Public Function BeginGetSiteStatus(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetSiteStatus", New Object() {authUserName, authPassword, SiteID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the SiteInfoResult for BeginGetSiteStatus.
        ''' </summary>
        Public Function EndGetSiteStatus(ByVal asyncResult As System.IAsyncResult) As SiteInfoResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SiteInfoResult)
        End Function
        
        ''' <summary>
        ''' Sends the destination server and four destination paths together with a CopyFiles flag.
        ''' The nine values keep signature order, with SiteID right after the credentials.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/SiteAdmin.asmx/MoveSite", RequestNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MoveSite(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal DestServerID As Integer, ByVal DestSmarterLogPath As String, ByVal DestLogFilePath As String, ByVal DestExportPath As String, ByVal DestExportPathURL As String, ByVal CopyFiles As Boolean) As GenericResult
            Dim results() As Object = Me.Invoke("MoveSite", New Object() {authUserName, authPassword, SiteID, DestServerID, DestSmarterLogPath, DestLogFilePath, DestExportPath, DestExportPathURL, CopyFiles})
            Return CType(results(0),GenericResult)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of MoveSite with the same nine values.
        ''' </summary>
        Public Function BeginMoveSite(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal DestServerID As Integer, ByVal DestSmarterLogPath As String, ByVal DestLogFilePath As String, ByVal DestExportPath As String, ByVal DestExportPathURL As String, ByVal CopyFiles As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MoveSite", New Object() {authUserName, authPassword, SiteID, DestServerID, DestSmarterLogPath, DestLogFilePath, DestExportPath, DestExportPathURL, CopyFiles}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the GenericResult for BeginMoveSite.
        ''' </summary>
        Public Function EndMoveSite(ByVal asyncResult As System.IAsyncResult) As GenericResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),GenericResult)
        End Function
    End Class
    
    ''' <summary>
    ''' XmlType puts this class in the service's namespace so the XML serializer accepts the reply
    ''' elements; each public field maps to a child element of the same name.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx")>  _
    Public Class GenericResult
        
        ''' <summary>
        ''' If the reply omits an element, the field keeps its default: False here, 0 for ResultCode
        ''' and Nothing for Message.
        ''' </summary>
        Public Result As Boolean
        
        ''' <summary>
        ''' Passed through as sent by the service; no code values are interpreted in this proxy.
        ''' </summary>
        Public ResultCode As Integer
        
        Public Message As String
    End Class
    
    ''' <summary>
    ''' Reply shape for GetSite and GetSiteStatus: the same three status fields as GenericResult
    ''' plus one SiteInfo.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx")>  _
    Public Class SiteInfoResult
        
        Public Result As Boolean
        
        Public ResultCode As Integer
        
        Public Message As String
        
        ''' <summary>
        ''' Nothing when the reply has no Site element, so read Result before using it.
        ''' </summary>
        Public Site As SiteInfo
    End Class
    
    ''' <summary>
    ''' One site's settings as returned by the service. Field names must match the reply's element
    ''' names exactly, including case, or the serializer leaves them at their defaults.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx")>  _
    Public Class SiteInfo
        
        ''' <summary>
        ''' Integer fields absent from the reply stay 0, which cannot be told apart from a real 0
        ''' sent by the service.
        ''' </summary>
        Public ServerID As Integer
        
        Public SiteID As Integer
        
        ''' <summary>
        ''' Same value that AddSite and UpdateSite send as DomainName.
        ''' </summary>
        Public DomainName As String
        
        Public LogDirectory As String
        
        Public LogFormat As String
        
        Public LogWildcard As String
        
        Public LogDaysBeforeDelete As Integer
        
        Public SmarterLogDirectory As String
        
        Public SmarterLogMonthsBeforeDelete As Integer
        
        Public ExportPath As String
        
        Public ExportPathURL As String
        
        ''' <summary>
        ''' Comes back as the same integer that AddSite and UpdateSite accept as TimeZoneID.
        ''' </summary>
        Public TimeZoneID As Integer
        
        ''' <summary>
        ''' Returned only by the service and never sent by any call in this proxy.
        ''' </summary>
        Public SiteStatus As String
        
        ''' <summary>
        ''' The ftp_ fields read back the values that AddSiteWithFTP sends as separate parameters.
        ''' </summary>
        Public ftp_Enabled As Boolean
        
        Public ftp_Server As String
        
        ''' <summary>
        ''' Lower-case port, unlike its neighbours, because the element name is matched exactly;
        ''' changing its case breaks deserialization of the value.
        ''' </summary>
        Public ftp_port As Integer
        
        Public ftp_Username As String
        
        Public ftp_Password As String
        
        ''' <summary>
        ''' Read as a plain integer with no unit conversion in the proxy.
        ''' </summary>
        Public ftp_Interval As Integer
        
        Public ftp_Directory As String
        
        Public ftp_ProxyType As String
        
        Public ftp_ProxyAddress As String
        
        ''' <summary>
        ''' Integer like ftp_port, defaulting to 0 when missing.
        ''' </summary>
        Public ftp_ProxyPort As Integer
        
        Public ftp_ProxyUsername As String
        
        Public ftp_ProxyPassword As String
    End Class
    
    ''' <summary>
    ''' Reply shape for GetAllSites and GetSitesForServer: the usual three status fields plus an
    ''' array of SiteInfo.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.smartertools.com/smarterstats/SiteAdmin.asmx")>  _
    Public Class SiteInfoArrayResult
        
        Public Result As Boolean
        
        Public ResultCode As Integer
        
        Public Message As String
        
        ''' <summary>
        ''' Each array item is read as a SiteInfo element. Nil items are not expected, since
        ''' IsNullable is False. The array is empty when the Sites element has no children, and
        ''' Nothing when the element is missing altogether.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Sites() As SiteInfo
    End Class
    
End Namespace
