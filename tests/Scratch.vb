''' <summary>
''' Scratch copies of the Helm stand-in and of the product folder, and the registry values that
''' point at them, as Helm's and the product's installers write them on Windows.
''' </summary>
Module Scratch

    Public ReadOnly Base As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"

    ''' <summary>
    ''' The product folder that the wizard finds, registered once, as the wizard scans the products
    ''' once.
    ''' </summary>
    Public ReadOnly Product As String = Registered()

    Private Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "helmtools-" & Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    Private Sub CopyTree(ByVal From As String, ByVal Into As String)
        For Each File As String In Directory.GetFiles(From, "*", SearchOption.AllDirectories)
            Dim Target As String = Into & File.Substring(From.Length + 1)
            Directory.CreateDirectory(Path.GetDirectoryName(Target))
            IO.File.Copy(File, Target)
        Next
    End Sub

    Private Function Registered() As String
        Registered = NewProduct()
        SetValue("PW New Media\HelmTools\Products", "Helm SmarterStats Password Changer", Registered)
    End Function

    ''' <summary>
    ''' A new product folder, pht_ssp.dll with its Resources, set as the product's Location, where
    ''' the modules read their pages and keep their backups.
    ''' </summary>
    Public Function NewProduct() As String
        Dim Folder As String = NewFolder()
        IO.File.Copy(Base & "pht_ssp.dll", Folder & "pht_ssp.dll")
        CopyTree(Base & "Resources", Folder & "Resources/")
        SetValue("PW New Media\Helm SmarterStats Password Changer", "Location", Folder)
        Return Folder
    End Function

    ''' <summary>
    ''' Writes a value under HKEY_LOCAL_MACHINE\SOFTWARE, at once, where other processes read it.
    ''' </summary>
    Private Sub SetValue(ByVal Key As String, ByVal Name As String, ByVal Value As String)
        Dim Written As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\" & Key)
        Written.SetValue(Name, Value)
        Written.Flush()
    End Sub

    ''' <summary>
    ''' A new copy of the Helm stand-in, registered as Helm's install folder.
    ''' </summary>
    Public Function NewHelm() As String
        Dim Folder As String = NewFolder()
        CopyTree(Base & "Helm", Folder)
        SetValue("WebHostAutomation\Helm\SystemSettings", "InstalLocation", Folder)
        Return Folder
    End Function

    Public Function Text(ByVal File As String) As String
        Return IO.File.ReadAllText(File)
    End Function

    ''' <summary>
    ''' The texts of a backed up file in each of the product's backup folders.
    ''' </summary>
    Public Function BackedUp(ByVal Product As String, ByVal File As String) As Object()
        Dim Found As New ArrayList
        For Each Stamp As String In Directory.GetDirectories(Product & "backups")
            If IO.File.Exists(Stamp & "/" & File) Then Found.Add(Text(Stamp & "/" & File))
        Next
        Return Found.ToArray()
    End Function

End Module
