<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What intergrating pht_ssp must do to a copy of the Helm stand-in.
''' </summary>
Module Integration

    ''' <summary>
    ''' Both assertions and ThemePaths walk these folders, so a theme left out here is neither
    ''' installed into nor checked.
    ''' </summary>
    Public ReadOnly Themes() As String = {"Classic", "Standard"}
    ''' <summary>
    ''' The expected text adds vbCrLf, SSPPage and vbCrLf after this line. Because this line already
    ''' ends in vbCrLf, a blank line then lies between it and SSPPage.
    ''' </summary>
    Public Const Search As String = "Set rsStats = oStats.Search(Username, Password, , DomainID, , SVRCT_SMARTERSTATS2)" & vbCrLf

    Public Function Original(ByVal File As String) As String
        Return Text(Base & "Helm/Control Panel/" & File)
    End Function

    Public Sub AssertIntegrated(ByVal Helm As String)
        Dim CP As String = Helm & "Control Panel/"
        Assert.Equal(Text(Base & "Resources/ssp.asp"), Text(CP & "include/ssp.asp"))
        ' Replace acts on every "%>", so each closing tag in system.asp, not just the last, must
        ' be followed by the include line.
        Assert.Equal(Original("include/system.asp").Replace("%>", "%>" & vbCrLf & "<!--#include file=""ssp.asp""-->"), Text(CP & "include/system.asp"))
        For Each Theme As String In Themes
            Assert.Equal(Text(Base & "Resources/ssp_password.asp"), Text(CP & "interfaces/" & Theme & "/ssp_password.asp"))
            Assert.Equal(Original("interfaces/" & Theme & "/statistics.asp").Replace(Search, Search & vbCrLf & "SSPPage" & vbCrLf), Text(CP & "interfaces/" & Theme & "/statistics.asp"))
        Next
    End Sub

    ''' <summary>
    ''' After removal, the added files must be gone and each edited page must equal its original
    ''' exactly.
    ''' </summary>
    Public Sub AssertOriginal(ByVal Helm As String)
        Dim CP As String = Helm & "Control Panel/"
        Assert.False(File.Exists(CP & "include/ssp.asp"))
        Assert.Equal(Original("include/system.asp"), Text(CP & "include/system.asp"))
        For Each Theme As String In Themes
            Assert.False(File.Exists(CP & "interfaces/" & Theme & "/ssp_password.asp"))
            Assert.Equal(Original("interfaces/" & Theme & "/statistics.asp"), Text(CP & "interfaces/" & Theme & "/statistics.asp"))
        Next
    End Sub

    ''' <summary>
    ''' Every module of pht_ssp, as the command line selects them.
    ''' </summary>
    Public Function AllModules() As Intergrators
        ' Loading the DLL alone skips the registry scan, and every loaded module is then selected
        ' directly.
        AllModules = New Intergrators(New FileInfo(Product & "pht_ssp.dll"))
        For Each Module1 As Intergrator In AllModules.GetIntergrators
            AllModules.SetSelected(Module1)
        Next
    End Function

    ''' <summary>
    ''' These paths have no trailing slash. The modules add one themselves, as EnsureSlash does in
    ''' PHT_SSPMainFiles.
    ''' </summary>
    Public Function ThemePaths(ByVal Helm As String) As String()
        Dim Paths As New ArrayList
        For Each Theme As String In Themes
            Paths.Add(Helm & "Control Panel/interfaces/" & Theme)
        Next
        Return Paths.ToArray(GetType(String))
    End Function

End Module
