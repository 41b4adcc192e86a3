' Registers the running assembly with the machine when an installer tool runs it. Install adds the
' assembly to the global assembly cache through gacutil, registers its types for COM with their
' code base, and then installs it as a COM+ application under a fixed name. Uninstall and Rollback
' undo the same three steps in reverse order. Each of those undo steps sits in its own Try, so one
' failing step does not stop the others. EnsureSlash builds the gacutil path from the runtime
' directory.
Imports System.Reflection

Imports System.Runtime.InteropServices
''' <summary>
''' With RunInstaller set to True, installer tools that load this assembly find and run this class.
''' </summary>
<System.ComponentModel.RunInstallerAttribute(True)> Public Class Installer
    Inherits System.Configuration.Install.Installer

    ''' <summary>
    ''' Trims the text, turns forward slashes into backslashes and appends a backslash if none ends
    ''' the text, so a file name can be joined on directly; " C:/Runtime " becomes C:\Runtime\ and
    ''' an empty string becomes a lone backslash.
    ''' </summary>
    Private Function EnsureSlash(ByVal Text As String) As String
        Text = Trim(Text)
        Text = Text.Replace("/", "\")
        If Right(Text, 1) <> "\" Then
            Text = Text & "\"
        End If
        Return Text
    End Function

    Public Overloads Overrides Sub Install(ByVal StateSaver As IDictionary)
        MyBase.Install(StateSaver)

        Context.LogMessage("Install Called")

        Dim GacProc As Diagnostics.Process
        ' gacutil is taken from the current runtime's directory; /i is given the assembly's file
        ' path in quotes, so a path with spaces stays one argument.
        Dim GacSI As New Diagnostics.ProcessStartInfo(EnsureSlash(System.Runtime.InteropServices.RuntimeEnvironment.GetRuntimeDirectory()) & "gacutil", "/i """ & Assembly.GetExecutingAssembly.Location & """")
        GacSI.UseShellExecute = False
        GacSI.RedirectStandardOutput = True
        GacSI.RedirectStandardInput = True
        GacSI.RedirectStandardError = True
        GacSI.WindowStyle = ProcessWindowStyle.Hidden
        GacProc = Diagnostics.Process.Start(GacSI)
        ' Blocks until gacutil has finished, so COM registration starts only after the cache step
        ' is done.
        GacProc.WaitForExit()

        Dim ObjServices As New RegistrationServices() ' Read Register
        ' SetCodeBase writes the assembly's file location into the COM registration, so COM
        ' clients can load it from that path.
        ObjServices.RegisterAssembly(Assembly.GetExecutingAssembly(), AssemblyRegistrationFlags.SetCodeBase) ' Instalation
        Context.LogMessage(Assembly.GetExecutingAssembly.Location)

        Dim COMP As New System.EnterpriseServices.RegistrationHelper
        ' Creates the COM+ application under this name; Uninstall and Rollback remove it by the
        ' same string, so all three must stay identical.
        COMP.InstallAssembly(Assembly.GetExecutingAssembly.Location, "Helm SmarterStats Password Changer", Nothing, System.EnterpriseServices.InstallationFlags.Default)
    End Sub
    Public Overloads Overrides Sub Commit(ByVal SavedState As IDictionary)
        MyBase.Commit(SavedState)
        Context.LogMessage("Commit Called")
    End Sub
    Public Overloads Overrides Sub Uninstall(ByVal SavedState As IDictionary)
        MyBase.Uninstall(SavedState)
        Context.LogMessage("UnInstall Called")

        ' Removal runs in reverse order of Install, and each exception is swallowed so the later
        ' steps still run.
        Try
            Dim COMP As New System.EnterpriseServices.RegistrationHelper
            COMP.UninstallAssembly(Assembly.GetExecutingAssembly.Location, "Helm SmarterStats Password Changer") ' UnRegister
        Catch
        End Try

        Try
            Dim ObjServices As New RegistrationServices() 'Read Registry
            ObjServices.UnregisterAssembly(Assembly.GetExecutingAssembly()) 'UnInstallation
        Catch
        End Try

        Try

            Dim GacProc As Diagnostics.Process
            ' For /u gacutil takes the assembly's display name (FullName), not the file path that
            ' /i uses.
            Dim GacSI As New Diagnostics.ProcessStartInfo(EnsureSlash(System.Runtime.InteropServices.RuntimeEnvironment.GetRuntimeDirectory()) & "gacutil", "/u """ & Assembly.GetExecutingAssembly.FullName & """")
            GacSI.UseShellExecute = False
            GacSI.RedirectStandardOutput = True
            GacSI.RedirectStandardInput = True
            GacSI.RedirectStandardError = True
            GacSI.WindowStyle = ProcessWindowStyle.Hidden
            GacProc = Diagnostics.Process.Start(GacSI)
            GacProc.WaitForExit()
        Catch
        End Try
    End Sub
    Public Overloads Overrides Sub Rollback(ByVal SavedState As IDictionary)
        MyBase.Rollback(SavedState)
        Context.LogMessage("Rollback Called")

        ' Repeats Uninstall's three steps in the same order, undoing whatever part of Install got
        ' done before the failure.
        Try
            Dim COMP As New System.EnterpriseServices.RegistrationHelper
            COMP.UninstallAssembly(Assembly.GetExecutingAssembly.Location, "Helm SmarterStats Password Changer") ' UnRegister
        Catch
        End Try

        Try
            Dim ObjServices As New RegistrationServices() 'Read Registry
            ObjServices.UnregisterAssembly(Assembly.GetExecutingAssembly()) 'UnInstallation
        Catch
        End Try

        Try

            Dim GacProc As Diagnostics.Process
            Dim GacSI As New Diagnostics.ProcessStartInfo(EnsureSlash(System.Runtime.InteropServices.RuntimeEnvironment.GetRuntimeDirectory()) & "gacutil", "/u """ & Assembly.GetExecutingAssembly.FullName & """")
            GacSI.UseShellExecute = False
            GacSI.RedirectStandardOutput = True
            GacSI.RedirectStandardInput = True
            GacSI.RedirectStandardError = True
            GacSI.WindowStyle = ProcessWindowStyle.Hidden
            GacProc = Diagnostics.Process.Start(GacSI)
            GacProc.WaitForExit()
        Catch
        End Try
    End Sub
End Class
