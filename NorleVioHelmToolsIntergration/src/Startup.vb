' The entry point. With no arguments it runs the wizard window; with arguments it silently
' installs or uninstalls the integrators of one DLL into every theme folder it finds.
Imports Microsoft.Win32
Imports System.IO

Public Class Startup
    Public Sub New()

    End Sub

    <STAThread()> Public Shared Sub Main()

        Dim COMLine() As String = System.Environment.GetCommandLineArgs
        If COMLine.Length = 1 Then
            Dim Display As New Main()
            System.Windows.Forms.Application.Run(Display)
        Else
            Try

                ' The arguments are the action, the DLL path, and the install root or autodetect,
                ' and quote characters are trimmed off. Fewer than three arguments throw here and
                ' end in the error box. With autodetect, the root is read from the registry
                ' install-location value.
                Dim HelmPath As String = COMLine(3).Trim("""")
                If HelmPath.ToLower = "autodetect" Then
                    Dim Key, Key2, Key3, Key4 As RegistryKey
                    Key = Registry.LocalMachine.OpenSubKey("SOFTWARE")
                    Key2 = Key.OpenSubKey("WebHostAutomation")
                    Key3 = Key2.OpenSubKey("Helm")
                    Key4 = Key3.OpenSubKey("SystemSettings")
                    HelmPath = Key4.GetValue("InstalLocation")
                End If
                HelmPath = EnsureSlash(HelmPath)
                GetInstallLocations(HelmPath)
                Dim I As New Intergrators(New IO.FileInfo(COMLine(2)))
                Dim ix As Intergrator
                ' Everything in the DLL is selected and CheckSelected is never called, so no
                ' dependency prompt appears.
                For Each ix In I.GetIntergrators
                    I.SetSelected(ix)
                Next
                ' The action is compared trimmed and upper-cased, and any other word does nothing.
                If COMLine(1).Trim.ToUpper = "INSTALL" Then
                    I.Install(HelmPath & "Control Panel\", InstallData.Locs)
                End If
                If COMLine(1).Trim.ToUpper = "UNINSTALL" Then
                    I.UnInstall(HelmPath & "Control Panel\", InstallData.Locs)
                End If

            Catch ex As Exception
                MsgBox("Error in Intergration. Will Continue" & vbNewLine & vbNewLine & ex.ToString, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Refills InstallData with each folder under Control Panel\interfaces that holds POP3.asp. A
    ''' missing interfaces folder leaves the list empty, so no MainIntergrator runs.
    ''' </summary>
    Private Shared Sub GetInstallLocations(ByVal Dir As String)
        InstallData.ClearLocs()
        Dim OurLoc As DirectoryInfo = New DirectoryInfo(EnsureSlash(Dir) & "Control Panel\interfaces\")
        If OurLoc.Exists Then
            Dim cur As DirectoryInfo
            For Each cur In OurLoc.GetDirectories()
                If IO.File.Exists(EnsureSlash(cur.FullName) & "POP3.asp") Then

                    InstallData.AddLoc(cur.FullName)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' For example, " C:/Sites " becomes C:\Sites\, and a path already ending in a backslash gets
    ''' no second one.
    ''' </summary>
    Private Shared Function EnsureSlash(ByVal Text As String) As String
        Text = Trim(Text)
        Text = Text.Replace("/", "\")
        If Right(Text, 1) <> "\" Then Text += "\"
        Return Text
    End Function
End Class
