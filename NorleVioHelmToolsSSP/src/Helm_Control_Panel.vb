''' <summary>
''' Changes the SITEADMIN user's password on every SmarterStats server that serves a Helm hosting
''' domain. It uses Helm COM objects to find the domain and its stats services, and SmarterStats web
''' services to make the change. UpdatePassword first reads the domain name and then the stats
''' install, which gives it a service set. For each service in that set it reads the admin
''' credentials and port, finds a base URL that answers, resolves the site id and calls UpdateUser.
''' Any failure is logged through WriteError to a dated file and turns into a False result.
''' </summary>
<Microsoft.VisualBasic.ComClass("5CBB34D2-ADE2-43f4-A6C6-31E415506F7D"), _
 System.EnterpriseServices.SecurityRole("Control Panel"), _
 System.EnterpriseServices.ComponentAccessControl()> Public Class ControlPanel
    Inherits System.EnterpriseServices.ServicedComponent

    ''' <summary>
    ''' Returns True only when every service in the set was updated. The first exception ends the
    ''' loop, so services handled before it keep the new password while the result is False.
    ''' </summary>
    Function UpdatePassword(ByVal HelmUsername As String, ByVal HelmPassword As String, ByVal DomainId As Integer, ByVal NewPassword As String) As Boolean
        ' Declared outside the Try so the Catch block can log the last URL that was built.
        Dim URL As String = ""
        Try

            Dim Domain As Object = CreateObject("HELM.CDomain")
            Dim DomainRecordSet As Object = Domain.SearchEx(DomainId)
            Dim DomainName As String = DomainRecordSet("Domainname").Value()
            DomainRecordSet.Close()

            Dim HelmObject As Object = CreateObject("HELM.CStatsInstal")
            Dim RecordSet As Object = HelmObject.Search(HelmUsername, HelmPassword, , DomainId, , 27)

            ' The recordset is closed before throwing, because the outer Catch has no reference to
            ' close it.
            If (RecordSet.EOF) Then RecordSet.Close() : Throw New Exception("Unable to locate statistics")

            Dim ServiceSetId As Integer = RecordSet("ServiceSetId").Value()
            RecordSet.Close()

            Dim ServiceObj As Object = CreateObject("HELM.CService")
            Dim ServiceRecordSet As Object = ServiceObj.SearchEx(, ServiceSetId, , , , , , 27)


            Dim ServiceProperty As Object
            Dim DomainProperty As Object

            Dim StatsAdminUsername As String
            Dim StatsAdminPassword As String
            Dim StatsServerIP As String
            Dim Port As String
            Dim Server As Object
            Dim ProductVersion As String

            Try
                While Not ServiceRecordSet.EOF

                    ServiceProperty = CreateObject("HELM.CServiceProperty")
                    DomainProperty = CreateObject("HELM.CDomainProperty")

                    ' Every property is looked up by the current row's ServiceId, so each service
                    ' can carry its own credentials, port and stats IP.
                    StatsAdminUsername = ServiceProperty.SearchValueEx(CInt(ServiceRecordSet("ServiceId").Value()), "StatsAdminUsername")

                    StatsAdminPassword = ServiceProperty.SearchValueEx(CInt(ServiceRecordSet("ServiceId").Value()), "StatsAdminPassword", , , True)

                    Port = ServiceProperty.SearchValueEx(CInt(ServiceRecordSet("ServiceId").Value()), "StatsServerPort")

                    Server = ServiceRecordSet("ServerIPAddress").Value()

                    StatsServerIP = ServiceProperty.SearchValueEx(CInt(ServiceRecordSet("ServiceId").Value()), "StatsServerIP")


                    URL = "http://" & Server & ":" & Port & "/Services/"


                    Dim InfoService As New NorleVio.HelmTools.SSP.SmarterStats.ProductInfo.ProductInfo
                    InfoService.Url = URL & "ProductInfo.asmx"
                    ' The product info call tests whether the address answers. If the server
                    ' address fails, StatsServerIP is tried next, and URL keeps whichever one
                    ' worked for the later SiteAdmin and UserAdmin calls.
                    Try
                        ProductVersion = InfoService.GetProductInfo(StatsAdminUsername, StatsAdminPassword).ProductVersion
                    Catch
                        Try
                            URL = "http://" & StatsServerIP & ":" & Port & "/Services/"
                            InfoService.Url = URL & "ProductInfo.asmx"
                            ProductVersion = InfoService.GetProductInfo(StatsAdminUsername, StatsAdminPassword).ProductVersion

                        Catch
                            Throw New Exception("Unable to find a working URL!")
                        End Try

                    End Try


                    Dim SmarterStatsSiteId As Integer = -1

                    ' A SmarterStatsSiteId property stored on the domain is used first. Only if
                    ' that lookup throws are all sites fetched and matched to the domain name,
                    ' ignoring case.
                    Try
                        SmarterStatsSiteId = DomainProperty.SearchEx(DomainId, "SmarterStatsSiteId")
                    Catch
                        Dim SiteAdminService As New NorleVio.HelmTools.SSP.SmarterStats.SiteAdmin.SiteAdmin
                        SiteAdminService.Url = URL & "SiteAdmin.asmx"
                        Dim SmarterStatsSites As NorleVio.HelmTools.SSP.SmarterStats.SiteAdmin.SiteInfoArrayResult = SiteAdminService.GetAllSites(StatsAdminUsername, StatsAdminPassword, False)
                        For Each SiteInfo As NorleVio.HelmTools.SSP.SmarterStats.SiteAdmin.SiteInfo In SmarterStatsSites.Sites
                            If (SiteInfo.DomainName.ToLower = DomainName.ToLower) Then
                                SmarterStatsSiteId = SiteInfo.SiteID
                                Exit For
                            End If
                        Next

                        ' A value still at -1 means no site's domain name matched.
                        If (SmarterStatsSiteId = -1) Then Throw New Exception("Unable to get Site Id for this site!")
                    End Try


                    Dim UserAdminService As New NorleVio.HelmTools.SSP.SmarterStats.UserAdmin.UserAdmin
                    UserAdminService.Url = URL & "UserAdmin.asmx"
                    UserAdminService.UpdateUser(StatsAdminUsername, StatsAdminPassword, SmarterStatsSiteId, "SITEADMIN", NewPassword, "siteadmin", "siteadmin", True)

                    ' Without this step EOF is never reached and the loop never ends.
                    ServiceRecordSet.MoveNext()


                End While

            Finally
                ' The service recordset is closed even when updating a service throws.
                ServiceRecordSet.Close()
            End Try

            Return True
        Catch E As Exception

            WriteError(E)
            ' Logged as a second entry, so the log shows which endpoint was in use when the error
            ' happened.
            WriteError(New Exception("URL was " & URL))

            Return False

        End Try
    End Function

#Region "Logger - WriteError"

    ''' <summary>
    ''' Appends the time and the exception text to a daily file named err plus the ddMMyyyy date, in
    ''' a Logs folder under the registry Location value.
    ''' </summary>
    Private Function WriteError(ByVal E As Exception)

        Dim SoftwareKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE")
        Dim NorleVioKey As Microsoft.Win32.RegistryKey = SoftwareKey.OpenSubKey("PW New Media")
        Dim HelmKey As Microsoft.Win32.RegistryKey = NorleVioKey.OpenSubKey("Helm SmarterStats Password Changer")

        Try

            ' Location is joined to "Logs" with no separator, so it must end in a backslash for
            ' the folder to sit inside it.
            If Not System.IO.Directory.Exists(HelmKey.GetValue("Location", "") & "Logs") Then
                System.IO.Directory.CreateDirectory(HelmKey.GetValue("Location", "") & "Logs")
            End If

            Dim fi As New System.IO.FileInfo(HelmKey.GetValue("Location", "") & "Logs\err" & DateTime.Now.ToString("ddMMyyyy") & ".log")
            Dim sw As System.IO.StreamWriter = fi.AppendText()
            sw.WriteLine(DateTime.Now)
            sw.WriteLine(E.ToString)
            sw.WriteLine()
            sw.Close()

        Catch
            ' If writing fails, the original exception text is thrown on as a new exception. When
            ' called from UpdatePassword's Catch, this reaches the caller instead of a False
            ' result.
            Throw New Exception(E.ToString)

        Finally
            If Not HelmKey Is Nothing Then HelmKey.Close()
            NorleVioKey.Close() : SoftwareKey.Close()
        End Try

    End Function

#End Region

End Class
