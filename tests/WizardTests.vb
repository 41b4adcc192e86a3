''' <summary>
''' The wizard as Startup.Main opens it, driven by its own Back and Next buttons.
''' </summary>
Public Class WizardTests

    ' Each test gets its own product folder, whose pages the modules copy.
    Private ReadOnly Location As String = NewProduct()

    Private Shared Function Start() As Main
        Dim Wizard As New Main
        Wizard.Show()
        Return Wizard
    End Function

    Private Shared Function Page(ByVal Wizard As Main) As Form
        For Each Shown As Control In Wizard.Controls
            If TypeOf Shown Is SetupPage Then Return Shown
        Next
        Return Nothing
    End Function

    Private Shared Sub Click(ByVal Wizard As Main, ByVal Button As String)
        CType(Wizard.Controls(Button), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Lets the run page work until the next page shows.
    ''' </summary>
    Private Shared Sub Finish(ByVal Wizard As Main)
        Dim Until As Date = Now.AddSeconds(60)
        Do While TypeOf Page(Wizard) Is RunSetupPage AndAlso Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Private Shared ErrorShown As String

    ''' <summary>
    ''' Waits for the error dialog, which the setup thread shows, keeps its text and clicks its OK.
    ''' </summary>
    Private Shared Sub CloseErrorDialog()
        Dim Until As Date = Now.AddSeconds(60)
        Do While Now < Until
            For Each Dialog As Form In New ArrayList(Application.OpenForms)
                If TypeOf Dialog Is ExceptionDisplay Then
                    ErrorShown = Dialog.Controls("TextBox1").Text
                    CType(Dialog.Controls("Button1"), Button).PerformClick()
                    Return
                End If
            Next
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    <Fact()> Public Sub NextAndBackMoveThroughTheFirstPages()
        Dim Helm As String = NewHelm()
        Dim Wizard As Main = Start()
        Assert.IsType(Of Welcome)(Page(Wizard))
        Assert.False(Wizard.Controls("Button1").Enabled)
        Click(Wizard, "Button3")
        Dim Choice As ChooseType = Page(Wizard)
        Click(Wizard, "Button3")
        ' The Helm folder comes from the registry, and both themes of the stand-in are found.
        Assert.Equal(Helm.Replace("/", "\"), Page(Wizard).Controls("TextBox2").Text)
        Assert.Equal("Select / View Locations (2)", Page(Wizard).Controls("Button3").Text)
        Click(Wizard, "Button1")
        Assert.Same(Choice, Page(Wizard))
        Wizard.Dispose()
    End Sub

    <Fact()> Public Sub StoredValuesAreReadWhateverTheCaseOfTheirKey()
        InstallData.AddData("HelmPath", "C:\Helm\")
        Assert.Equal("C:\Helm\", InstallData.GetData("helmpath"))
    End Sub

    <Fact()> Public Sub IntegratingAllListsTheModulesOutputAndEditsEveryTheme()
        Dim Helm As String = NewHelm()
        Dim Wizard As Main = Start()
        Click(Wizard, "Button3")
        Click(Wizard, "Button3")
        Click(Wizard, "Button3")
        Dim Lines As ListBox.ObjectCollection = CType(Page(Wizard).Controls("ListBox1"), ListBox).Items
        Finish(Wizard)
        Assert.IsType(Of Complete)(Page(Wizard))
        ' Each module's output is listed: the shared one once, the main ones once a theme.
        Dim Changed As Integer
        For Each Line As String In Lines
            If Line = "Changing statistics.asp....." Then Changed += 1
        Next
        Assert.Equal(2, Changed)
        Assert.True(Lines.Contains("Changing system.asp....."))
        AssertIntegrated(Helm)
        Wizard.Dispose()
    End Sub

    <Fact()> Public Sub UnintegratingRemovesWhatWasIntegrated()
        Dim Helm As String = NewHelm()
        AllModules().Install(Helm & "Control Panel/", ThemePaths(Helm))
        Dim Wizard As Main = Start()
        Click(Wizard, "Button3")
        CType(Page(Wizard).Controls("RadioButton4"), RadioButton).Checked = True
        Click(Wizard, "Button3")
        Click(Wizard, "Button3")
        Assert.IsType(Of ChooseFeatures)(Page(Wizard))
        Click(Wizard, "Button3")
        Finish(Wizard)
        Assert.IsType(Of Complete)(Page(Wizard))
        AssertOriginal(Helm)
        Wizard.Dispose()
    End Sub

    <Fact()> Public Sub AFailingModuleShowsItsErrorAndEndsOnTheFailedPage()
        NewHelm()
        ' Without its page, the shared module cannot copy ssp.asp.
        File.Delete(Location & "Resources/ssp.asp")
        Dim Wizard As Main = Start()
        Click(Wizard, "Button3")
        Click(Wizard, "Button3")
        Dim Watcher As New Threading.Thread(AddressOf CloseErrorDialog)
        Watcher.Start()
        Click(Wizard, "Button3")
        Finish(Wizard)
        Watcher.Join()
        Assert.Contains("FileNotFoundException", ErrorShown)
        Assert.IsType(Of Failed)(Page(Wizard))
        Wizard.Dispose()
    End Sub

End Class
