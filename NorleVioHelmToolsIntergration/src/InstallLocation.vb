''' <summary>
''' Wizard page that picks the Helm install folder and the interface folders to work on. The
''' constructor guesses the folder from the registry, with fallbacks, and then scans it into
''' InstallData's location list. The folder button and the location dialog let the user change
''' either choice. When the wizard asks for the next page, the folder is created if needed and
''' stored as HelmPath. The saved intergrate choice then decides between RunSetupPage and
''' ChooseFeatures.
''' </summary>
Public Class InstallLocation
    Inherits System.Windows.Forms.Form
    Implements SetupPage

    Public Sub New(ByVal LastPage As Form)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.LastPage = LastPage
        'Use Defaults..
        Try
            Dim Installpath As String
            Dim InstallKey As Microsoft.Win32.RegistryKey
            Dim HelmKey As Microsoft.Win32.RegistryKey
            Dim WhaKey As Microsoft.Win32.RegistryKey
            Dim SoftKey As Microsoft.Win32.RegistryKey
            ' If any key along this chain is missing, the next OpenSubKey call throws on Nothing,
            ' which lands in the Catch and gives the Program Files default.
            SoftKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE")
            WhaKey = SoftKey.OpenSubKey("WebHostAutomation")
            HelmKey = WhaKey.OpenSubKey("Helm")
            InstallKey = HelmKey.OpenSubKey("SystemSettings")
            Installpath = InstallKey.GetValue("InstalLocation")
            InstallKey.Close() : HelmKey.Close() : WhaKey.Close() : SoftKey.Close()
            ' A missing value leaves Installpath as Nothing; Directory.Exists returns False for it
            ' and the Substring below then throws, which again reaches the Catch.
            If Not IO.Directory.Exists(Installpath) Then
                'make sure we are not imposing on someones registry settings
                Installpath = Installpath.Substring(0, 1) & ":\Program Files\WebHost Automation\Helm\"
                If Not IO.Directory.Exists(Installpath) Then
                    Installpath = "C:\Program Files\WebHost Automation\Helm\"
                End If
            End If
            If IO.Directory.Exists(Installpath) Then
                Me.TextBox2.Text = EnsureSlash(Installpath)
            Else : Me.TextBox2.Text = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\WebHost Automation\Helm\"
            End If
        Catch
            Me.TextBox2.Text = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\WebHost Automation\Helm\"
        End Try
        ' The scan runs only here, so later edits to the folder box do not rescan; the user
        ' adjusts the list through the location dialog instead.
        GetInstallLocations(Me.TextBox2.Text)
    End Sub

    Private Sub GetInstallLocations(ByVal Dir As String)
        'creates locations to start looking from
        InstallData.ClearLocs()
        Dim interfacebase As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(EnsureSlash(Dir) & "Control Panel\interfaces\")
        If interfacebase.Exists Then
            Dim dirs As System.IO.DirectoryInfo() = interfacebase.GetDirectories()
            Dim di As System.IO.DirectoryInfo
            For Each di In dirs
                ' Only interface folders that contain POP3.asp count as locations.
                If System.IO.File.Exists(EnsureSlash(di.FullName) & "POP3.asp") Then
                    InstallData.AddLoc(di.FullName)
                End If
            Next
        End If
        Button3.Text = "Select / View Locations (" & InstallData.Locs.Length & ")"
    End Sub
#Region " SetupPage "
    Public Event GoNext(ByVal Page As System.Windows.Forms.Form) Implements SetupPage.GoNext
    Private LastPage As Object
    Public Function GetLastPage() As System.Windows.Forms.Form Implements SetupPage.GetLastPage
        Return LastPage
    End Function

    Public Function HelmDir() As String
        ' A relative entry is resolved against the current directory before it is normalised.
        Return EnsureSlash(New System.IO.DirectoryInfo(Me.TextBox2.Text).FullName)
    End Function

    Public Function GetNextPage() As System.Windows.Forms.Form Implements SetupPage.GetNextPage
        Try
            ' Creation errors are swallowed; the existence check below decides whether the wizard
            ' can move on.
            If Not System.IO.Directory.Exists(Me.TextBox2.Text) Then
                System.IO.Directory.CreateDirectory(Me.TextBox2.Text)
            End If
        Catch
        End Try
        If System.IO.Directory.Exists(Me.TextBox2.Text) Then
            InstallData.AddData("HelmPath", EnsureSlash(New System.IO.DirectoryInfo(Me.TextBox2.Text).FullName))
            If InstallData.GetData("intergrate") = "auto" Then
                Return New RunSetupPage
            Else : Return New ChooseFeatures(Me)
            End If
        Else : MsgBox("Unable to proceed. Make sure that the directories you have given are valid")
            ' Returning this same page keeps the wizard where it is.
            Return Me
        End If
    End Function

    ''' <summary>
    ''' Trims the text, turns forward slashes into backslashes and adds a trailing backslash, so
    ''' callers can append folder names directly; for example ' C:/Helm ' becomes 'C:\Helm\'.
    ''' </summary>
    Private Function EnsureSlash(ByVal Text As String) As String
        Text = Trim(Text)
        Text = Text.Replace("/", "\")
        If Not Microsoft.VisualBasic.Right(Text, 1) = "\" Then Text &= "\"
        Return Text
    End Function

    Public ReadOnly Property HasLastPage() As Boolean Implements SetupPage.HasLastPage
        Get
            Return True
        End Get
    End Property
    Public ReadOnly Property HasNextPage() As Boolean Implements SetupPage.HasNextPage
        Get
            Return True
        End Get
    End Property
#End Region

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Dialog As New FolderBrowserDialog
        If System.IO.Directory.Exists(Me.TextBox2.Text) Then
            Dialog.SelectedPath = Me.TextBox2.Text
        End If
        If Not Dialog.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
            Me.TextBox2.Text = Dialog.SelectedPath
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Dialog As New Themes(Me)
        Dim Item As String
        ' Lists the current locations for editing; after the dialog closes, whatever remains in
        ' its list replaces InstallData's locations, so removals made there take effect.
        For Each Item In InstallData.Locs
            Dialog.ListBox1.Items.Add(Item)
        Next
        Dialog.ShowDialog(Me)
        Me.Button3.Text = "Select / View Locations (" & Dialog.ListBox1.Items.Count & ")"
        InstallData.ClearLocs()
        For Each Item In Dialog.ListBox1.Items
            InstallData.AddLoc(Item)
        Next
        Dialog.Dispose()
    End Sub

    Private Sub InstallLocation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
