' Adds two path helpers on top of SharedIntergrator: the install location, read from the registry,
' and a backup folder made beneath it.
Imports Microsoft.Win32

Public MustInherit Class SSPSharedIntergrator
    Inherits NorleVio.HelmTools.SharedIntergrator

    Private _BackupPath As String
    Protected Overrides ReadOnly Property BackupPath() As String
        Get
            ' Created once per instance and cached, so all backups from one object share it.
            If _BackupPath Is Nothing Then
                ' Named only down to the second; hour 14, minute 7, second 9 give 1479.
                _BackupPath = ProductPath & "backups\" & Now.Day & Now.Month & Now.Year & "-" & Now.Hour & Now.Minute & Now.Second & "\"
                If Not IO.Directory.Exists(_BackupPath) Then
                    IO.Directory.CreateDirectory(_BackupPath)
                End If
            End If
            Return _BackupPath
        End Get
    End Property

    Protected ReadOnly Property ProductPath() As String
        Get
            Dim l_Software, l_PW, l_SSP As RegistryKey
            l_Software = Registry.LocalMachine.OpenSubKey("SOFTWARE")
            l_PW = l_Software.OpenSubKey("PW New Media")
            l_SSP = l_PW.OpenSubKey("Helm SmarterStats Password Changer")
            ' Read afresh from the registry on every access.
            ProductPath = EnsureSlash(CStr(l_SSP.GetValue("Location")))
            l_SSP.Close() : l_PW.Close() : l_Software.Close()
        End Get
    End Property
End Class
