' Stand-in for Helm's COM objects HELM.CDomain, HELM.CStatsInstal, HELM.CService,
' HELM.CServiceProperty and HELM.CDomainProperty, with only the members that the password
' changer (NorleVioHelmToolsSSP) calls. Helm is a host program and is not rebuilt: these
' classes answer from helm.xml in the program's folder.

''' <summary>
''' The rows of the data file: each element is a record and its attributes are its fields.
''' </summary>
Friend Module HelmData

    ''' <summary>
    ''' The elements named Table whose attributes equal the given name and value pairs. A value of
    ''' Nothing matches anything, as an omitted search argument does.
    ''' </summary>
    Public Function Rows(ByVal Table As String, ByVal ParamArray Match() As Object) As ArrayList
        Dim Doc As New Xml.XmlDocument
        Doc.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "helm.xml"))
        Rows = New ArrayList
        For Each Row As Xml.XmlElement In Doc.DocumentElement.SelectNodes(Table)
            Dim Fits As Boolean = True
            For i As Integer = 0 To Match.Length - 2 Step 2
                If Not Match(i + 1) Is Nothing AndAlso Row.GetAttribute(Match(i)) <> CStr(Match(i + 1)) Then Fits = False
            Next
            If Fits Then Rows.Add(Row)
        Next
    End Function

    ''' <summary>
    ''' The Value field of the first row found, or Nothing.
    ''' </summary>
    Public Function FirstValue(ByVal Found As ArrayList) As String
        If Found.Count = 0 Then Return Nothing
        Return CType(Found(0), Xml.XmlElement).GetAttribute("Value")
    End Function

End Module

''' <summary>
''' A forward-only record set over the rows found, read as rs("Field").Value.
''' </summary>
Public Class RecordSet
    Private Found As ArrayList
    Private Position As Integer

    Friend Sub New(ByVal Found As ArrayList)
        Me.Found = Found
    End Sub

    Default Public ReadOnly Property Item(ByVal Name As String) As Field
        Get
            If EOF Then Throw New InvalidOperationException("There is no current record.")
            For Each Attribute As Xml.XmlAttribute In CType(Found(Position), Xml.XmlElement).Attributes
                If String.Compare(Attribute.Name, Name, True) = 0 Then Return New Field(Attribute.Value)
            Next
            Throw New ArgumentException("The record set has no field named " & Name & ".")
        End Get
    End Property

    Public ReadOnly Property EOF() As Boolean
        Get
            Return Position >= Found.Count
        End Get
    End Property

    Public Sub MoveNext()
        Position += 1
    End Sub

    Public Sub Close()
        Found = New ArrayList
    End Sub
End Class

Public Class Field
    Public ReadOnly Value As String

    Friend Sub New(ByVal Value As String)
        Me.Value = Value
    End Sub
End Class

Public Class CDomain
    Public Function SearchEx(ByVal DomainId As Integer) As RecordSet
        Return New RecordSet(Rows("Domain", "DomainId", DomainId))
    End Function
End Class

''' <summary>
''' The statistics installs of a domain that the Helm user owns; empty for wrong credentials.
''' </summary>
Public Class CStatsInstal
    Public Function Search(ByVal Username As String, ByVal Password As String, Optional ByVal StatsInstalId As Object = Nothing, Optional ByVal DomainId As Object = Nothing, Optional ByVal ServiceSetId As Object = Nothing, Optional ByVal ServiceTypeId As Object = Nothing) As RecordSet
        Return New RecordSet(Rows("StatsInstal", "Username", Username, "Password", Password, "StatsInstalId", StatsInstalId, "DomainId", DomainId, "ServiceSetId", ServiceSetId, "ServiceTypeId", ServiceTypeId))
    End Function
End Class

''' <summary>
''' The services of a service set. Of the filters, only the service set and the service type are
''' used by the password changer.
''' </summary>
Public Class CService
    Public Function SearchEx(Optional ByVal ServiceId As Object = Nothing, Optional ByVal ServiceSetId As Object = Nothing, Optional ByVal Filter3 As Object = Nothing, Optional ByVal Filter4 As Object = Nothing, Optional ByVal Filter5 As Object = Nothing, Optional ByVal Filter6 As Object = Nothing, Optional ByVal Filter7 As Object = Nothing, Optional ByVal ServiceTypeId As Object = Nothing) As RecordSet
        Return New RecordSet(Rows("Service", "ServiceId", ServiceId, "ServiceSetId", ServiceSetId, "ServiceTypeId", ServiceTypeId))
    End Function
End Class

''' <summary>
''' A service's property value, or Nothing when the service has no such property. The data file
''' holds passwords in plain text, so Decrypt changes nothing here.
''' </summary>
Public Class CServiceProperty
    Public Function SearchValueEx(ByVal ServiceId As Integer, ByVal Name As String, Optional ByVal Filter3 As Object = Nothing, Optional ByVal Filter4 As Object = Nothing, Optional ByVal Decrypt As Boolean = False) As String
        Return FirstValue(Rows("ServiceProperty", "ServiceId", ServiceId, "Name", Name))
    End Function
End Class

''' <summary>
''' A domain's property value; a property the domain does not have is an error.
''' </summary>
Public Class CDomainProperty
    Public Function SearchEx(ByVal DomainId As Integer, ByVal Name As String) As String
        Dim Value As String = FirstValue(Rows("DomainProperty", "DomainId", DomainId, "Name", Name))
        If Value Is Nothing Then Throw New ArgumentException("Domain " & DomainId & " has no property " & Name & ".")
        Return Value
    End Function
End Class
