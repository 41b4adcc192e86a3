''' <summary>
''' The module loader and the command line, on scratch copies of the Helm stand-in.
''' </summary>
Public Class IntergratorsTests

    ' Each test gets its own product folder, where its backups go.
    Private ReadOnly Location As String = NewProduct()

    ''' <summary>
    ''' The IDs are sorted before comparing, so the assertion holds whatever order the modules load
    ''' in.
    ''' </summary>
    <Fact()> Public Sub TheRegistryScanLoadsEveryModuleOfTheProduct()
        Dim IDs As New ArrayList
        For Each Module1 As Intergrator In New Intergrators().GetIntergrators
            IDs.Add(Module1.ID)
        Next
        IDs.Sort()
        Assert.Equal(New Object() {"ssp1", "ssp2", "urchin1a"}, IDs.ToArray())
    End Sub

    <Fact()> Public Sub AChosenDependencyNeedsNoQuestion()
        ' Only pht_ssp.dll is loaded. Every module except urchin1a is selected, and CheckSelected
        ' must still return True with nothing left to ask about.
        Dim Loaded As New Intergrators(New FileInfo(Product & "pht_ssp.dll"))
        For Each Module1 As Intergrator In Loaded.GetIntergrators
            If Module1.ID <> "urchin1a" Then Loaded.SetSelected(Module1)
        Next
        Assert.True(Loaded.CheckSelected())
    End Sub

    <Fact()> Public Sub ADependencyThatNoLoadedDllHoldsIsNotAskedFor()
        ' Loading the test assembly brings in ThemeAddOn, whose "elsewhere" dependency none of the
        ' loaded DLLs holds. Selecting everything must still pass CheckSelected rather than
        ' prompt.
        Dim Loaded As New Intergrators(New FileInfo(Base & "HelmTools.Tests.dll"))
        For Each Module1 As Intergrator In Loaded.GetIntergrators
            Loaded.SetSelected(Module1)
        Next
        Assert.True(Loaded.CheckSelected())
    End Sub

    <Fact()> Public Sub ClearingASelectionOfAllKeepsTheLoadedModules()
        Dim Loaded As New Intergrators(New FileInfo(Product & "pht_ssp.dll"))
        Loaded.AddAll()
        ' ClearSelected must only empty the selection: the three modules that AddAll picked up
        ' stay loaded.
        Loaded.ClearSelected()
        Assert.Equal(3, Loaded.GetIntergrators.Count)
    End Sub

    <Fact()> Public Sub AThemeFolderGivenWithNoTrailingSlashIsBackedUpUnderItsName()
        Dim Helm As String = NewHelm()
        ' Backups is Shared and is what BackupPath returns, so it is set before the add-on is
        ' created or installed.
        ThemeAddOn.Backups = Location
        Dim AddOn As New ThemeAddOn
        ' The folder is given with backslashes and no trailing separator. The expected results
        ' show "' theme" inserted on its own line after "<%", and the untouched page kept under
        ' Location & "Classic/".
        AddOn.Install((Helm & "Control Panel/interfaces/Classic").Replace("/", "\"))
        Assert.Equal(Original("interfaces/Classic/POP3.asp").Replace("<%", "<%" & vbCrLf & "' theme"), Text(Helm & "Control Panel/interfaces/Classic/POP3.asp"))
        Assert.Equal(Original("interfaces/Classic/POP3.asp"), Text(Location & "Classic/POP3.asp"))
    End Sub

    <Fact()> Public Sub InstallingTwiceEditsOnceAndBacksUpEveryVersion()
        Dim Helm As String = NewHelm()
        Dim Modules As Intergrators = AllModules()
        ' Both runs get the same control panel and theme paths. AssertIntegrated then checks that
        ' the second run added nothing new to the pages.
        Modules.Install(Helm & "Control Panel/", ThemePaths(Helm))
        Modules.Install(Helm & "Control Panel/", ThemePaths(Helm))
        AssertIntegrated(Helm)
        ' Each original is moved, under its own folder, into the run's backup folder; the second
        ' backup of a file gets a new name beside the first.
        Assert.Equal(New Object() {Original("include/system.asp")}, BackedUp(Location, "include/system.asp"))
        ' The "_" copy holds the text as it stood before the second run, which equals the final
        ' page because that run changed nothing.
        Assert.Equal(New Object() {Text(Helm & "Control Panel/include/system.asp")}, BackedUp(Location, "include/system.asp_"))
        For Each Theme As String In Themes
            Assert.Equal(New Object() {Original("interfaces/" & Theme & "/statistics.asp")}, BackedUp(Location, Theme & "/statistics.asp"))
            Assert.Equal(New Object() {Text(Helm & "Control Panel/interfaces/" & Theme & "/statistics.asp")}, BackedUp(Location, Theme & "/statistics.asp_"))
        Next
    End Sub

    Private Shared Sub Run(ByVal Verb As String, ByVal Folder As String)
        ' The verb, the DLL and the folder go to the console tool under mono. The DLL and folder
        ' paths are quoted so that spaces in them survive.
        Dim Info As New ProcessStartInfo("mono", """" & Base & "NorleVioHelmToolsIntergration.exe"" " & Verb & " """ & Product & "pht_ssp.dll"" """ & Folder & """")
        Info.UseShellExecute = False
        Dim Program As Process = Process.Start(Info)
        ' The test waits at most 60 seconds, so a hung tool fails the test instead of blocking the
        ' run.
        Assert.True(Program.WaitForExit(60000))
        Assert.Equal(0, Program.ExitCode)
    End Sub

    <Fact()> Public Sub TheCommandLineIntegratesAndUnintegratesOneDll()
        Dim Helm As String = NewHelm()
        Run("INSTALL", Helm)
        AssertIntegrated(Helm)
        ' "autodetect" stands in for the Helm folder, so the tool has to find it again, presumably
        ' from the registry value NewHelm wrote.
        Run("UNINSTALL", "autodetect")
        AssertOriginal(Helm)
    End Sub

End Class
''' <summary>
''' An add-on module of another product: it edits a theme's POP3.asp through the framework, and needs
''' a module that no loaded DLL holds.
''' </summary>
Public Class ThemeAddOn
    Inherits MainIntergrator

    Public Shared Backups As String

    Public Sub New()
        ' This ID belongs to no loaded module, which gives the dependency check a case it cannot
        ' satisfy.
        AddDep("elsewhere")
    End Sub

    Public Overrides ReadOnly Property ID() As String
        Get
            Return "theme"
        End Get
    End Property

    Public Overrides ReadOnly Property Title() As String
        Get
            Return "Theme add-on"
        End Get
    End Property

    Protected Overrides ReadOnly Property BackupPath() As String
        Get
            Return Backups
        End Get
    End Property

    Public Overrides Sub Install(ByVal CPPath As String)
        ' The edit inserts "' theme" after "<%" in POP3.asp under CPPath, and the tests expect the
        ' untouched original in Backups.
        SimpleIntergrate("POP3.asp", CPPath, "<%", "' theme", False)
    End Sub

    Public Overrides Sub Uninstall(ByVal CPPath As String)
    End Sub

End Class
