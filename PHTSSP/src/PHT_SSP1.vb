Imports System.IO

Public Class PHT_SSP1
    Inherits SSPSharedIntergrator

    Public Overrides ReadOnly Property ID() As String
        Get
            Return "ssp1"
        End Get
    End Property

    Public Overrides ReadOnly Property Title() As String
        Get
            Return "Helm SmarterStats Password Changer - Shared Files"
        End Get
    End Property

    Public Overrides Sub Install(ByVal CPPath As String)
        Output("Copying Resources\urchin.asp.....")
        Dim l_infile As New FileInfo(ProductPath & "Resources\ssp.asp")
        ' EnsureSlash is applied inline because CPPath is normalised only further down; True
        ' overwrites an earlier copy.
        l_infile.CopyTo(EnsureSlash(CPPath) & "include\ssp.asp", True)


        CPPath = EnsureSlash(CPPath)

        Output("Changing system.asp.....")
        ChangeSystemAsp(False, CPPath)
    End Sub

    Public Overrides Sub Uninstall(ByVal CPPath As String)

        CPPath = EnsureSlash(CPPath)

        Output("Changing system.asp.....")
        ' IO.File.Delete does not throw when the file is already gone, so a repeated uninstall
        ' still reaches system.asp.
        IO.File.Delete(CPPath & "include\ssp.asp")
        ChangeSystemAsp(True, CPPath)
    End Sub


    Private Function ChangeSystemAsp(ByVal Uninstall As Boolean, ByVal CPPath As String)
        ' The flag is passed straight through, so install and uninstall use the same search text
        ' and include line.
        SimpleIntergrate("include\system.asp", CPPath, "%>", "<!--#include file=""ssp.asp""-->", Uninstall, False, False)
    End Function


End Class
