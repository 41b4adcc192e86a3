' Client proxies for two SOAP web services, user administration and product/licence information,
' built on SoapHttpClientProtocol. Each proxy takes its endpoint URL from an appSettings key when
' it is present and otherwise uses a fixed loopback address. Each operation comes as a blocking
' method plus a Begin/End pair; the End call must receive the IAsyncResult returned by the
' matching Begin call. Every request sends the caller's authUserName and authPassword first, then
' the operation's own arguments. Replies are deserialized by XmlSerializer into the plain result
' classes declared after each proxy, and each class is bound to its own service's XML namespace.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports System.Configuration

Namespace SmarterStats.UserAdmin
''' <summary>
''' The binding name and namespace tie every operation below to the UserAdminSoap binding.
''' DebuggerStepThrough makes the debugger step over these members, and DesignerCategory("code")
''' opens the class in code view instead of the component designer.
''' </summary>
<System.Web.Services.WebServiceBindingAttribute(Name:="UserAdminSoap", [Namespace]:="http://www.smartertools.com/smarterstats/UserAdmin.asmx"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class UserAdmin
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    ''' <summary>
    ''' The URL is fixed once, at construction, so a changed appSettings value only affects
    ''' instances created afterwards. Callers may still assign Url themselves before making calls.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' AppSettings returns Nothing when this key is absent from the configuration file, which
        ' is what selects the fallback below.
        Dim urlSetting As String = ConfigurationSettings.AppSettings("SSPCOMPlus.SmarterStats.UserAdmin.UserAdmin")

        ' Only a missing key falls back; a key that is present is used as written, even when its
        ' value is empty.
        If (urlSetting Is Nothing) Then
            Me.Url = "http://127.0.0.1:9999/Services/UserAdmin.asmx"
        Else
            ' Concatenating with an empty string yields the same text, so Url receives the
            ' configured value unchanged.
            Me.Url = String.Concat(urlSetting, "")
        End If
    End Sub

    ''' <summary>
    ''' The SOAP action and the request and response namespaces declared here apply to the
    ''' synchronous call. BeginAddUser reuses them too, because it passes the same operation name to
    ''' BeginInvoke and carries no attribute of its own.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/UserAdmin.asmx/AddUser", RequestNamespace:="http://www.smartertools.com/smarterstats/UserAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/UserAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function AddUser(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal UserName As String, ByVal Password As String, ByVal FirstName As String, ByVal LastName As String, ByVal IsAdmin As Boolean) As GenericResult
        ' Invoke finds this method's SOAP metadata by the name string, so the string must match
        ' the method name. The array items are serialized by position and must follow the declared
        ' parameter order. A SOAP fault from the server surfaces here as an exception.
        Dim results() As Object = Me.Invoke("AddUser", New Object() {authUserName, authPassword, SiteID, UserName, Password, FirstName, LastName, IsAdmin})
        ' With the wrapped parameter style, the return value is the first element of the results
        ' array. The cast fails if the reply deserializes to another type, and it passes Nothing
        ' through unchanged.
        Return CType(results(0), GenericResult)
    End Function

    ''' <summary>
    ''' The request is started and this method returns at once. The callback, if given, runs when
    ''' the reply arrives, and asyncState is handed back on the returned IAsyncResult.
    ''' </summary>
    Public Function BeginAddUser(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal UserName As String, ByVal Password As String, ByVal FirstName As String, ByVal LastName As String, ByVal IsAdmin As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("AddUser", New Object() {authUserName, authPassword, SiteID, UserName, Password, FirstName, LastName, IsAdmin}, callback, asyncState)
    End Function

    ''' <summary>
    ''' This call blocks until the reply arrives when the request is still running. An error from
    ''' the call is raised here, not in BeginAddUser.
    ''' </summary>
    Public Function EndAddUser(ByVal asyncResult As System.IAsyncResult) As GenericResult
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), GenericResult)
    End Function

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/UserAdmin.asmx/UpdateUser", RequestNamespace:="http://www.smartertools.com/smarterstats/UserAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/UserAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function UpdateUser(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal UserName As String, ByVal Password As String, ByVal FirstName As String, ByVal LastName As String, ByVal IsAdmin As Boolean) As GenericResult
        ' UpdateUser sends exactly the same eight values in the same order as AddUser; only the
        ' operation name and SOAP action differ.
        Dim results() As Object = Me.Invoke("UpdateUser", New Object() {authUserName, authPassword, SiteID, UserName, Password, FirstName, LastName, IsAdmin})
        Return CType(results(0), GenericResult)
    End Function

    Public Function BeginUpdateUser(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal UserName As String, ByVal Password As String, ByVal FirstName As String, ByVal LastName As String, ByVal IsAdmin As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("UpdateUser", New Object() {authUserName, authPassword, SiteID, UserName, Password, FirstName, LastName, IsAdmin}, callback, asyncState)
    End Function

    Public Function EndUpdateUser(ByVal asyncResult As System.IAsyncResult) As GenericResult
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), GenericResult)
    End Function

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/UserAdmin.asmx/DeleteUser", RequestNamespace:="http://www.smartertools.com/smarterstats/UserAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/UserAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function DeleteUser(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal UserName As String) As GenericResult
        ' Only the site and the user name identify the account to delete, after the caller's
        ' credentials.
        Dim results() As Object = Me.Invoke("DeleteUser", New Object() {authUserName, authPassword, SiteID, UserName})
        Return CType(results(0), GenericResult)
    End Function

    Public Function BeginDeleteUser(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("DeleteUser", New Object() {authUserName, authPassword, SiteID, UserName}, callback, asyncState)
    End Function

    Public Function EndDeleteUser(ByVal asyncResult As System.IAsyncResult) As GenericResult
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), GenericResult)
    End Function

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/UserAdmin.asmx/GetUser", RequestNamespace:="http://www.smartertools.com/smarterstats/UserAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/UserAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function GetUser(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal UserName As String) As UserInfoResult
        ' The reply wraps a single UserInfo in a UserInfoResult, so callers should inspect its
        ' Result and user fields rather than expect an exception when the user is not found.
        Dim results() As Object = Me.Invoke("GetUser", New Object() {authUserName, authPassword, SiteID, UserName})
        Return CType(results(0), UserInfoResult)
    End Function

    Public Function BeginGetUser(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetUser", New Object() {authUserName, authPassword, SiteID, UserName}, callback, asyncState)
    End Function

    Public Function EndGetUser(ByVal asyncResult As System.IAsyncResult) As UserInfoResult
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), UserInfoResult)
    End Function

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/UserAdmin.asmx/GetUsers", RequestNamespace:="http://www.smartertools.com/smarterstats/UserAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/UserAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function GetUsers(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer) As UserInfoResultArray
        ' Lists the users of one site. The reply's user array is Nothing when the response carries
        ' no such element.
        Dim results() As Object = Me.Invoke("GetUsers", New Object() {authUserName, authPassword, SiteID})
        Return CType(results(0), UserInfoResultArray)
    End Function

    Public Function BeginGetUsers(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetUsers", New Object() {authUserName, authPassword, SiteID}, callback, asyncState)
    End Function

    Public Function EndGetUsers(ByVal asyncResult As System.IAsyncResult) As UserInfoResultArray
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), UserInfoResultArray)
    End Function

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/UserAdmin.asmx/SetSiteOwner", RequestNamespace:="http://www.smartertools.com/smarterstats/UserAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/UserAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function SetSiteOwner(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal UserName As String) As GenericResult
        ' Takes the same arguments as DeleteUser and GetUser; the target user is named by SiteID
        ' together with UserName.
        Dim results() As Object = Me.Invoke("SetSiteOwner", New Object() {authUserName, authPassword, SiteID, UserName})
        Return CType(results(0), GenericResult)
    End Function

    Public Function BeginSetSiteOwner(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("SetSiteOwner", New Object() {authUserName, authPassword, SiteID, UserName}, callback, asyncState)
    End Function

    Public Function EndSetSiteOwner(ByVal asyncResult As System.IAsyncResult) As GenericResult
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), GenericResult)
    End Function

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/UserAdmin.asmx/ValidateLogin", RequestNamespace:="http://www.smartertools.com/smarterstats/UserAdmin.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/UserAdmin.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function ValidateLogin(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal UserName As String, ByVal Password As String) As LoginResult
        ' Two credential pairs travel in one request: the caller's auth pair authorises the call,
        ' and UserName/Password are the login being checked against the given site.
        Dim results() As Object = Me.Invoke("ValidateLogin", New Object() {authUserName, authPassword, SiteID, UserName, Password})
        ' A LoginResult has the same three fields as GenericResult but is a distinct type, so the
        ' cast must name LoginResult.
        Return CType(results(0), LoginResult)
    End Function

    Public Function BeginValidateLogin(ByVal authUserName As String, ByVal authPassword As String, ByVal SiteID As Integer, ByVal UserName As String, ByVal Password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("ValidateLogin", New Object() {authUserName, authPassword, SiteID, UserName, Password}, callback, asyncState)
    End Function

    Public Function EndValidateLogin(ByVal asyncResult As System.IAsyncResult) As LoginResult
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), LoginResult)
    End Function
End Class

''' <summary>
''' XmlSerializer writes each public field as an element named after the field. Renaming a field
''' therefore changes the expected wire format, and an element missing from a reply leaves the field
''' at its default value.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.smartertools.com/smarterstats/UserAdmin.asmx")> _
Public Class GenericResult

    ''' <summary>
    ''' Reports whether the operation succeeded; ResultCode and Message give detail as sent by the
    ''' server.
    ''' </summary>
    Public Result As Boolean

    Public ResultCode As Integer

    Public Message As String
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.smartertools.com/smarterstats/UserAdmin.asmx")> _
Public Class LoginResult

    Public Result As Boolean

    Public ResultCode As Integer

    Public Message As String
End Class

''' <summary>
''' Carries the same status fields as GenericResult, plus the list returned by GetUsers.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.smartertools.com/smarterstats/UserAdmin.asmx")> _
Public Class UserInfoResultArray

    Public Result As Boolean

    Public ResultCode As Integer

    Public Message As String

    ''' <summary>
    ''' IsNullable:=False means Nothing entries in the array are left out of the XML instead of
    ''' being written as nil elements. Items are read and written as elements named after the
    ''' UserInfo type inside a wrapper element called user.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=False)> _
    Public user() As UserInfo
End Class

''' <summary>
''' One user record as the service sends it, including the password field; it is used only inside
''' UserInfoResult and UserInfoResultArray.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.smartertools.com/smarterstats/UserAdmin.asmx")> _
Public Class UserInfo

    Public SiteID As Integer

    Public UserName As String

    Public Password As String

    Public FirstName As String

    Public LastName As String

    Public IsAdmin As Boolean

    Public IsSiteOwner As Boolean
End Class

<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.smartertools.com/smarterstats/UserAdmin.asmx")> _
Public Class UserInfoResult

    Public Result As Boolean

    Public ResultCode As Integer

    Public Message As String

    ''' <summary>
    ''' Nothing when the reply contains no user element.
    ''' </summary>
    Public user As UserInfo
End Class
End Namespace

Namespace SmarterStats.ProductInfo
''' <summary>
''' A separate binding with its own namespace, so its result types do not mix with the UserAdmin
''' ones even where the class names match.
''' </summary>
<System.Web.Services.WebServiceBindingAttribute(Name:="ProductInfoSoap", [Namespace]:="http://www.smartertools.com/smarterstats/ProductInfo.asmx"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class ProductInfo
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    ''' <summary>
    ''' Construction follows the same rule as UserAdmin: a present appSettings key wins, and only a
    ''' missing key selects the default address.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Dim urlSetting As String = ConfigurationSettings.AppSettings("SSPCOMPlus.SmarterStats.ProductInfo.ProductInfo")

        If (urlSetting Is Nothing) Then
            ' The default uses the same host and port as UserAdmin but points to the ProductInfo
            ' endpoint path.
            Me.Url = "http://127.0.0.1:9999/services/ProductInfo.asmx"
        Else
            Me.Url = String.Concat(urlSetting, "")
        End If
    End Sub

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/ProductInfo.asmx/GetProductInfo", RequestNamespace:="http://www.smartertools.com/smarterstats/ProductInfo.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/ProductInfo.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function GetProductInfo(ByVal authUserName As String, ByVal authPassword As String) As ProductInfoResult
        ' Sends only the caller's credentials; everything else comes back in ProductInfoResult.
        Dim results() As Object = Me.Invoke("GetProductInfo", New Object() {authUserName, authPassword})
        Return CType(results(0), ProductInfoResult)
    End Function

    Public Function BeginGetProductInfo(ByVal authUserName As String, ByVal authPassword As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetProductInfo", New Object() {authUserName, authPassword}, callback, asyncState)
    End Function

    Public Function EndGetProductInfo(ByVal asyncResult As System.IAsyncResult) As ProductInfoResult
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), ProductInfoResult)
    End Function

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/ProductInfo.asmx/GetLicenseInfo", RequestNamespace:="http://www.smartertools.com/smarterstats/ProductInfo.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/ProductInfo.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function GetLicenseInfo(ByVal authUserName As String, ByVal authPassword As String) As LicenseInfoResult
        ' Same argument shape as GetProductInfo; the key, if any, is returned in
        ' LicenseInfoResult.LicenseKey.
        Dim results() As Object = Me.Invoke("GetLicenseInfo", New Object() {authUserName, authPassword})
        Return CType(results(0), LicenseInfoResult)
    End Function

    Public Function BeginGetLicenseInfo(ByVal authUserName As String, ByVal authPassword As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GetLicenseInfo", New Object() {authUserName, authPassword}, callback, asyncState)
    End Function

    Public Function EndGetLicenseInfo(ByVal asyncResult As System.IAsyncResult) As LicenseInfoResult
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), LicenseInfoResult)
    End Function

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/ProductInfo.asmx/SetLicenseKey", RequestNamespace:="http://www.smartertools.com/smarterstats/ProductInfo.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/ProductInfo.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function SetLicenseKey(ByVal authUserName As String, ByVal authPassword As String, ByVal key As String) As GenericResult
        ' The key string is passed as the third array element, after the credentials, and the
        ' outcome comes back as this namespace's GenericResult.
        Dim results() As Object = Me.Invoke("SetLicenseKey", New Object() {authUserName, authPassword, key})
        Return CType(results(0), GenericResult)
    End Function

    Public Function BeginSetLicenseKey(ByVal authUserName As String, ByVal authPassword As String, ByVal key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("SetLicenseKey", New Object() {authUserName, authPassword, key}, callback, asyncState)
    End Function

    Public Function EndSetLicenseKey(ByVal asyncResult As System.IAsyncResult) As GenericResult
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), GenericResult)
    End Function

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.smartertools.com/smarterstats/ProductInfo.asmx/ActivateLicenseKey", RequestNamespace:="http://www.smartertools.com/smarterstats/ProductInfo.asmx", ResponseNamespace:="http://www.smartertools.com/smarterstats/ProductInfo.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function ActivateLicenseKey(ByVal authUserName As String, ByVal authPassword As String, ByVal UserName As String, ByVal Password As String) As GenericResult
        ' Besides the caller's credentials, this sends a second UserName/Password pair in
        ' positions three and four.
        Dim results() As Object = Me.Invoke("ActivateLicenseKey", New Object() {authUserName, authPassword, UserName, Password})
        Return CType(results(0), GenericResult)
    End Function

    Public Function BeginActivateLicenseKey(ByVal authUserName As String, ByVal authPassword As String, ByVal UserName As String, ByVal Password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("ActivateLicenseKey", New Object() {authUserName, authPassword, UserName, Password}, callback, asyncState)
    End Function

    Public Function EndActivateLicenseKey(ByVal asyncResult As System.IAsyncResult) As GenericResult
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), GenericResult)
    End Function
End Class

''' <summary>
''' Adds the product name, version and feature set to the usual Result, ResultCode and Message
''' fields, all bound to the ProductInfo namespace.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.smartertools.com/smarterstats/ProductInfo.asmx")> _
Public Class ProductInfoResult

    Public Result As Boolean

    Public ResultCode As Integer

    Public Message As String

    Public ProductName As String

    Public ProductVersion As String

    Public FeatureSet As String
End Class

''' <summary>
''' Same shape as UserAdmin.GenericResult but a different CLR type with a different XML namespace. A
''' value of one cannot be cast to the other, and each proxy deserializes only its own.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.smartertools.com/smarterstats/ProductInfo.asmx")> _
Public Class GenericResult

    Public Result As Boolean

    Public ResultCode As Integer

    Public Message As String
End Class

''' <summary>
''' Returned by GetLicenseInfo; LicenseKey stays Nothing when the reply omits it.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.smartertools.com/smarterstats/ProductInfo.asmx")> _
Public Class LicenseInfoResult

    Public Result As Boolean

    Public ResultCode As Integer

    Public Message As String

    Public LicenseKey As String
End Class
End Namespace
