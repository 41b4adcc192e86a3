Imports System.IO
Imports NorleVio.HelmTools


''' <summary>
''' Main-files step. It places ssp_password.asp in each theme folder and edits no existing pages.
''' </summary>
Public Class PHT_SSPMainFiles
    Inherits SSPMainIntergrator

    Public Overrides ReadOnly Property ID() As String
        Get
            Return "urchin1a"
        End Get
    End Property

    Public Overrides ReadOnly Property Title() As String
        Get
            Return "Helm SmarterStats Password Changer - Main Files"
        End Get
    End Property

    Public Overrides Sub Install(ByVal CPPath As String)
        CPPath = EnsureSlash(CPPath)

        ' Copy ssp_password.asp into the control panel
        Output("Copying Resources\ssp_password.asp.....")
        Dim l_infile As New FileInfo(ProductPath & "Resources\ssp_password.asp")
        ' CPPath already ends in a backslash, so the page lands in the theme folder. An earlier copy
        ' is overwritten.
        l_infile.CopyTo(CPPath & "ssp_password.asp", True)
    End Sub

    Public Overrides Sub Uninstall(ByVal CPPath As String)
        CPPath = EnsureSlash(CPPath)

        ' Delete ssp_password.asp from the control panel
        Output("Deleting ssp_password.asp.....")
        IO.File.Delete(CPPath & "ssp_password.asp")
    End Sub

End Class
