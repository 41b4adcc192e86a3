Imports System.IO

Public Class PHT_SSP2
    Inherits SSPMainIntergrator

    Public Sub New()
        MyBase.New()
        ' This step needs the step with ID "ssp1", which adds include\ssp.asp and links it from
        ' system.asp.
        AddDep("ssp1")
    End Sub

    Public Overrides ReadOnly Property ID() As String
        Get
            Return "ssp2"
        End Get
    End Property

    Public Overrides ReadOnly Property Title() As String
        Get
            Return "Helm SmarterStats Password Changer - Stats Page"
        End Get
    End Property

    Public Overrides Sub Install(ByVal CPPath As String)
        CPPath = EnsureSlash(CPPath)

        ' Change the statistics.asp file
        Output("Changing statistics.asp.....")
        ChangeStatisticsAsp(False, CPPath)
    End Sub

    Public Overrides Sub Uninstall(ByVal CPPath As String)
        CPPath = EnsureSlash(CPPath)

        ' Revert the changes to the statistics.asp file
        Output("Changing statistics.asp.....")
        ChangeStatisticsAsp(True, CPPath)
    End Sub

    Private Function ChangeStatisticsAsp(ByVal Uninstall As Boolean, ByVal CPPath As String)
        Dim sr As StreamReader
        Dim fi As New FileInfo(EnsureSlash(CPPath) & "statistics.asp")
        sr = New StreamReader(fi.OpenRead)
        Dim Data As String = sr.ReadToEnd
        sr.Close()

        Dim l_replace As String = "SSPPage"
        Dim l_search As String = "Set rsStats = oStats.Search(Username, Password, , DomainID, , SVRCT_SMARTERSTATS2)" & vbCrLf

        ' Removing every existing marker, with the line breaks inserted around it, first stops
        ' repeated installs from stacking copies. On uninstall, this removal is the whole change.
        Data = Data.Replace(vbCrLf & l_replace & vbCrLf, "")

        If Not Uninstall Then
            ' The search text ends in CRLF, so the match becomes "...SMARTERSTATS2)" CRLF CRLF
            ' "SSPPage" CRLF. If no line matches exactly, nothing is inserted.
            Data = Data.Replace(l_search, l_search & vbCrLf & l_replace & vbCrLf)
        End If
        ' The backup must happen before Create truncates the original file below.
        Backup("statistics.asp", CPPath)

        fi = New FileInfo(EnsureSlash(CPPath) & "statistics.asp")
        Dim sw As New StreamWriter(fi.Create)
        sw.Write(Data)
        sw.Close()
    End Function

End Class
