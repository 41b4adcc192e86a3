''' <summary>
''' Serves as the base for add-ons that patch text files under a given folder path. Derived classes
''' supply Title, ID and BackupPath and implement Install and Uninstall, usually through
''' SimpleIntergrate, which inserts or removes a snippet beside a search string in one file. Before
''' each rewrite, Backup moves the current file into BackupPath, so the new file is created where
''' the old one stood. Progress text leaves through Output as the OutputText event, and AddDep
''' collects the IDs that Dependancies reports.
''' </summary>
Public MustInherit Class Intergrator

    Public Overrides Function ToString() As String
        Return Title
    End Function

    Protected Sub AddDep(ByVal ID As String)
        Dep.Add(ID)
    End Sub

    Public Function Dependancies() As String()
        ' Copies the collected IDs into a String array in the order AddDep added them; the array
        ' is empty when none were added.
        Return Dep.ToArray(GetType(String))
    End Function

    Private Dep As ArrayList

    ''' <summary>
    ''' Friend, so only this assembly derives from Intergrator itself; add-ons derive from
    ''' MainIntergrator or SharedIntergrator.
    ''' </summary>
    Friend Sub New()
        Dep = New ArrayList
    End Sub

    Protected Sub Output(ByVal [Text] As String)
        RaiseEvent OutputText([Text])
    End Sub

    Public Event OutputText(ByVal [Text] As String)

    Public MustOverride Sub Uninstall(ByVal CPPath As String)
    Public MustOverride Sub Install(ByVal CPPath As String)

    Public MustOverride ReadOnly Property Title() As String
    Public MustOverride ReadOnly Property ID() As String

    Protected MustOverride ReadOnly Property BackupPath() As String

    Protected Sub Backup(ByVal Location As String, ByVal CPPath As String)
        Dim BackupDir, BackupLoc As String

        ' A blank BackupPath turns backups off, so SimpleIntergrate then overwrites the file with
        ' no copy kept.
        If BackupPath.Trim.Length = 0 Then Exit Sub
        CPPath = EnsureSlash(CPPath)

        ' When the path runs through an "interfaces\" folder, the next folder name is kept in the
        ' backup path; e.g. "C:\x\interfaces\Blue\" with Location "a\b.txt" gives "Blue\a\b.txt".
        ' EnsureSlash guarantees the closing backslash that the inner InStr needs.
        Dim i As Integer = InStr(CPPath, "interfaces\")

        If i > 0 Then
            BackupLoc = Mid(CPPath, i + 11, InStr(i + 11, CPPath, "\") - (i + 11)) & "\" & Location
        Else
            BackupLoc = Location
        End If

        BackupDir = Left(BackupLoc, InStrRev(BackupLoc, "\"))
        IO.Directory.CreateDirectory(BackupPath & BackupDir)
        Dim FI As New IO.FileInfo(CPPath & Location)
        ' Appends underscores until the name is free, so earlier backups are never overwritten;
        ' "b.txt" becomes "b.txt_" if taken.
        Do While IO.File.Exists(BackupPath & BackupLoc)
            BackupLoc &= "_"
        Loop

        If FI.Exists Then
            FI.MoveTo(BackupPath & BackupLoc)
        End If

    End Sub

    Protected Function EnsureSlash(ByVal Text As String) As String
        Text = Trim(Text)
        Text = Text.Replace("/", "\")
        If Right(Text, 1) <> "\" Then Text &= "\"
        Return Text
    End Function

    Protected Sub SimpleIntergrate(ByVal File As String, ByVal CPPath As String, ByVal FindString As String, ByVal ReplaceString As String, ByVal Uninstall As Boolean, Optional ByVal Before As Boolean = False, Optional ByVal NoLineBreak As Boolean = False)
        Dim File1 As New IO.FileInfo(EnsureSlash(CPPath) & File)
        Dim Reader As New IO.StreamReader(File1.OpenRead, System.Text.Encoding.Default)
        Dim Data As String = Reader.ReadToEnd
        Dim BR As String
        Reader.Close()
        If NoLineBreak Then
            BR = ""
        Else
            BR = vbCrLf
        End If

        ' Strips any earlier copy of the inserted text, with the line break put beside it, first,
        ' so reinstalling never duplicates it and uninstalling restores the original text.
        Data = Data.Replace(IIf(Before, ReplaceString & BR, BR & ReplaceString), "")

        If Not Uninstall Then
            If Not Before Then
                ' Only the first match is replaced, and the match ignores case.
                Data = Replace(Data, FindString, FindString & BR & ReplaceString, 1, , CompareMethod.Text)
            Else
                Data = Replace(Data, FindString, ReplaceString & BR & FindString, 1, , CompareMethod.Text)
            End If
        End If

        ' Moves the original away before File1.Create writes the new text in its place.
        Backup(File, CPPath)

        File1 = New IO.FileInfo(EnsureSlash(CPPath) & File)
        Dim Writer As New IO.StreamWriter(File1.Create, System.Text.Encoding.Default)
        Writer.Write(Data)
        Writer.Close()
    End Sub

End Class

Public MustInherit Class MainIntergrator
    Inherits Intergrator

End Class

Public MustInherit Class SharedIntergrator
    Inherits Intergrator

End Class
