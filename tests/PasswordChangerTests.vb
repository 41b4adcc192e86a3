Imports NorleVio.HelmTools.SSP

''' <summary>
''' The password changer as ssp_password.asp calls it, against the stand-ins of Helm's COM objects
''' (helm.xml) and of the statistics server (a scratch copy of stats.xml).
''' </summary>
Public Class PasswordChangerTests

    ' Each test gets its own product folder, where the component writes its error log.
    Private ReadOnly Location As String = NewProduct()
    Private Shared ReadOnly Stats As String = StartStatsServer()

    Private Shared Function StartStatsServer() As String
        Dim Data As String = Path.GetTempFileName()
        File.Copy(Base & "stats.xml", Data, True)
        StatsServer.StatsServer.Start(Data)
        Return Data
    End Function

    Private Shared Function SiteAdminPassword(ByVal Site As Integer) As String
        Dim Data As New Xml.XmlDocument
        Data.Load(Stats)
        Return CType(Data.SelectSingleNode("//Site[@SiteID='" & Site & "']/User[@UserName='SITEADMIN']"), Xml.XmlElement).GetAttribute("Password")
    End Function

    Private Shared Function Change(ByVal HelmPassword As String, ByVal DomainId As Integer, ByVal NewPassword As String) As Boolean
        Return New ControlPanel().UpdatePassword("customer", HelmPassword, DomainId, NewPassword)
    End Function

    <Fact()> Public Sub TheSiteComesFromTheDomainPropertyElseFromTheDomainName()
        ' Domain 1 names its site, whose name differs; domain 2 has no such property, and its name
        ' differs in case from its site's.
        Assert.True(Change("customerpass", 1, "first-new"))
        Assert.Equal("first-new", SiteAdminPassword(1))
        Assert.True(Change("customerpass", 2, "second-new"))
        Assert.Equal("second-new", SiteAdminPassword(2))
    End Sub

    <Fact()> Public Sub AServerAddressThatDoesNotAnswerFallsBackToStatsServerIP()
        Assert.True(Change("customerpass", 3, "third-new"))
        Assert.Equal("third-new", SiteAdminPassword(3))
    End Sub

    <Fact()> Public Sub WrongHelmCredentialsAreLoggedAndReturnFalse()
        Assert.False(Change("wrong", 1, "never"))
        Assert.NotEqual("never", SiteAdminPassword(1))
        Dim Log As String = Text(Location & "Logs/err" & Now.ToString("ddMMyyyy") & ".log")
        Assert.Contains("Unable to locate statistics", Log)
        Assert.Contains("URL was ", Log)
    End Sub

    <Fact()> Public Sub TheComponentIsStrongNamedForTheGlobalAssemblyCache()
        Assert.NotEmpty(GetType(ControlPanel).Assembly.GetName().GetPublicKeyToken())
    End Sub

End Class
