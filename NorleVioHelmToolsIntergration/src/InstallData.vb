''' <summary>
''' State shared by the wizard's pages and the command line: the values the pages choose, the theme
''' folders to work on and the loaded modules.
''' </summary>
Public Module InstallData

    ' Keys are matched whatever their case, so "HelmPath" and "helmpath" are one value.
    Private _Data As Hashtable = Specialized.CollectionsUtil.CreateCaseInsensitiveHashtable()
    Private _Locs As New ArrayList
    Private _Intergrators As Intergrators

    Public Sub AddData(ByVal Key As String, ByVal Value As Object)
        _Data(Key) = Value
    End Sub

    Public Function GetData(ByVal Key As String) As Object
        Return _Data(Key)
    End Function

    ''' <summary>
    ''' The modules of every registered product, scanned from the registry the first time they are
    ''' asked for.
    ''' </summary>
    Public Function Intergrators() As Intergrators
        If _Intergrators Is Nothing Then _Intergrators = New Intergrators()
        Return _Intergrators
    End Function

    Public Function Locs() As String()
        Return _Locs.ToArray(GetType(String))
    End Function

    Public Sub ClearLocs()
        _Locs.Clear()
    End Sub

    Public Sub AddLoc(ByVal Path As String)
        _Locs.Add(Path)
    End Sub

End Module
