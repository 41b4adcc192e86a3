' Stand-in for the statistics server's SOAP services: an HTTP server on the address and port that
' stats.xml names, answering the three operations the password changer (NorleVioHelmToolsSSP)
' calls: ProductInfo.asmx GetProductInfo, SiteAdmin.asmx GetAllSites and UserAdmin.asmx
' UpdateUser. Its sites and users are kept in stats.xml, or in the file given as the first
' argument, and every call checks the admin user name and password stored there.
' Usage: mono StatsServer.exe [data file]

Public Module StatsServer

    Private DataFile As String
    Private Data As Xml.XmlDocument

    Public Sub Main(ByVal Args() As String)
        If Args.Length > 0 Then
            Start(Args(0))
        Else
            Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "stats.xml"))
        End If
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Loads the data file and answers requests on a background thread.
    ''' </summary>
    Public Sub Start(ByVal File As String)
        DataFile = File
        Data = New Xml.XmlDocument
        Data.Load(DataFile)
        Dim Listener As New Net.HttpListener
        Listener.Prefixes.Add("http://" & Setting("Address") & ":" & Setting("Port") & "/Services/")
        Listener.Start()
        Console.WriteLine("Statistics server stand-in on " & Listener.Prefixes(0) & ", data in " & DataFile)
        Dim Worker As New Threading.Thread(AddressOf Serve)
        Worker.IsBackground = True
        Worker.Start(Listener)
    End Sub

    Private Function Setting(ByVal Name As String) As String
        Return Data.DocumentElement.GetAttribute(Name)
    End Function

    Private Sub Serve(ByVal Listener As Object)
        Do
            Dim Context As Net.HttpListenerContext = Listener.GetContext()
            Try
                Answer(Context)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
                ' An error gets status 500 with an empty body, whereas an ASP.NET .asmx service
                ' answers with a SOAP fault.
                Context.Response.StatusCode = 500
            End Try
            Context.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' Reads the SOAP request and writes the operation's response, whose result element holds the
    ''' fields the proxies read.
    ''' </summary>
    Private Sub Answer(ByVal Context As Net.HttpListenerContext)
        Dim Request As New Xml.XmlDocument
        Request.Load(Context.Request.InputStream)
        Dim Body As Xml.XmlNode = Request.DocumentElement.Item("Body", "http://schemas.xmlsoap.org/soap/envelope/")
        Dim Operation As Xml.XmlElement = Body.FirstChild
        Dim Ns As String = Operation.NamespaceURI

        Dim Output As New IO.MemoryStream
        Dim Writer As New Xml.XmlTextWriter(Output, New Text.UTF8Encoding(False))
        Writer.WriteStartDocument()
        Writer.WriteStartElement("soap", "Envelope", "http://schemas.xmlsoap.org/soap/envelope/")
        Writer.WriteStartElement("soap", "Body", "http://schemas.xmlsoap.org/soap/envelope/")
        Writer.WriteStartElement(Operation.LocalName & "Response", Ns)
        Writer.WriteStartElement(Operation.LocalName & "Result")

        If Argument(Operation, "authUserName") <> Setting("AdminUsername") OrElse Argument(Operation, "authPassword") <> Setting("AdminPassword") Then
            Console.WriteLine(Operation.LocalName & ": refused, wrong admin user name or password")
            Result(Writer, False, "Invalid admin user name or password.")
        ElseIf Operation.LocalName = "GetProductInfo" Then
            Result(Writer, True, "")
            Writer.WriteElementString("ProductName", Setting("ProductName"))
            Writer.WriteElementString("ProductVersion", Setting("ProductVersion"))
        ElseIf Operation.LocalName = "GetAllSites" Then
            Result(Writer, True, "")
            Writer.WriteStartElement("Sites")
            For Each Site As Xml.XmlElement In Data.DocumentElement.SelectNodes("Site")
                Writer.WriteStartElement("SiteInfo")
                Writer.WriteElementString("SiteID", Site.GetAttribute("SiteID"))
                Writer.WriteElementString("DomainName", Site.GetAttribute("DomainName"))
                Writer.WriteEndElement()
            Next
            Writer.WriteEndElement()
        ElseIf Operation.LocalName = "UpdateUser" Then
            UpdateUser(Writer, Operation)
        Else
            Throw New NotSupportedException("The stand-in does not answer " & Operation.LocalName & ".")
        End If

        Writer.WriteEndDocument()
        Writer.Flush()
        Context.Response.ContentType = "text/xml; charset=utf-8"
        Context.Response.OutputStream.Write(Output.GetBuffer(), 0, Output.Length)
    End Sub

    Private Function Argument(ByVal Operation As Xml.XmlElement, ByVal Name As String) As String
        Dim Found As Xml.XmlElement = Operation.Item(Name, Operation.NamespaceURI)
        If Found Is Nothing Then Return Nothing
        Return Found.InnerText
    End Function

    Private Sub Result(ByVal Writer As Xml.XmlWriter, ByVal Success As Boolean, ByVal Message As String)
        Writer.WriteElementString("Result", IIf(Success, "true", "false"))
        Writer.WriteElementString("ResultCode", IIf(Success, "0", "1"))
        Writer.WriteElementString("Message", Message)
    End Sub

    ''' <summary>
    ''' Sets the password, names and admin flag of a site's user and saves the data file.
    ''' </summary>
    Private Sub UpdateUser(ByVal Writer As Xml.XmlWriter, ByVal Operation As Xml.XmlElement)
        Dim Site As String = Argument(Operation, "SiteID")
        Dim Name As String = Argument(Operation, "UserName")
        Dim User As Xml.XmlElement = Nothing
        For Each Found As Xml.XmlElement In Data.DocumentElement.SelectNodes("Site/User")
            If CType(Found.ParentNode, Xml.XmlElement).GetAttribute("SiteID") = Site AndAlso String.Compare(Found.GetAttribute("UserName"), Name, True) = 0 Then User = Found
        Next
        If User Is Nothing Then
            Console.WriteLine("UpdateUser: site " & Site & " has no user " & Name)
            Result(Writer, False, "Site " & Site & " has no user " & Name & ".")
            Return
        End If
        User.SetAttribute("Password", Argument(Operation, "Password"))
        User.SetAttribute("FirstName", Argument(Operation, "FirstName"))
        User.SetAttribute("LastName", Argument(Operation, "LastName"))
        User.SetAttribute("IsAdmin", Argument(Operation, "IsAdmin"))
        Data.Save(DataFile)
        Console.WriteLine("UpdateUser: site " & Site & " user " & Name & " now has the password " & Argument(Operation, "Password"))
        Result(Writer, True, "")
    End Sub

End Module
