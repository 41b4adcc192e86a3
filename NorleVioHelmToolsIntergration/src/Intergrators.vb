' Finds plug-in DLLs, creates an instance of each concrete Intergrator subclass in them, and runs
' the chosen instances against a control panel folder and a set of theme folders. The loaded set
' and the selection are ListDictionaries keyed by ID, so entries keep insertion order and a
' repeated ID makes Add throw. Callers build the selection with ClearSelected, SetSelected or
' AddAll, may call CheckSelected to pull in dependencies, and then call Install or UnInstall.
' OutputText raised by any created instance is re-raised here.
Imports System
Imports System.Collections
Imports System.Collections.Specialized
Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

Public Class Intergrators

    Public Event OutputText(ByVal Text As String)
    ''' <summary>
    ''' Every instance created by Reflect, keyed by ID; CheckSelected looks dependencies up in this
    ''' pool.
    ''' </summary>
    Private _Intergrators As New ListDictionary
    Private _SelectedIntergrators As New ListDictionary

    ''' <summary>
    ''' Each value under the registry Products key is read as a folder path, and every pht_*.dll in
    ''' that folder is loaded. The Try covers one product value, so a bad path or a failing DLL
    ''' skips the rest of that folder while the loop goes on to the next value.
    ''' </summary>
    Public Sub New()
        Dim Key, Key2, Key3, Key4 As RegistryKey
        Key = Registry.LocalMachine.OpenSubKey("SOFTWARE")
        Key2 = Key.OpenSubKey("PW New Media")
        Key3 = Key2.OpenSubKey("HelmTools")
        Key4 = Key3.OpenSubKey("Products")
        Dim ProdNames As String() = Key4.GetValueNames
        For Each prodname As String In ProdNames
            Try
                If prodname <> "" Then
                    Dim CurData As String = Key4.GetValue(prodname)
                    If CurData <> "" Then
                        Dim dl As New System.IO.DirectoryInfo(CurData)
                        If dl.Exists Then
                            Dim fil As System.IO.FileInfo() = dl.GetFiles("pht_*.dll")
                            Dim file As System.IO.FileInfo
                            For Each file In fil
                                Reflect(file)
                            Next
                        End If
                    End If
                End If
            Catch
            End Try
        Next
        Key4.Close() : Key3.Close() : Key2.Close() : Key.Close()
    End Sub
    ''' <summary>
    ''' Loads only this DLL and skips the registry lookup, and any exception reaches the caller.
    ''' </summary>
    Public Sub New(ByVal DLLFile As System.IO.FileInfo)
        Reflect(DLLFile)
    End Sub
    Public Function GetIntergrators() As ICollection
        Return _Intergrators.Values
    End Function
    ''' <summary>
    ''' Uses the parameterless constructor of each non-abstract type that derives from Intergrator.
    ''' It hooks up OutputText before it stores the instance under its ID.
    ''' </summary>
    Private Sub Reflect(ByVal File As System.IO.FileInfo)
        Dim assm As Assembly
        assm = Assembly.LoadFrom(File.FullName)
        Dim Type As Type
        For Each Type In assm.GetTypes
            If Type.IsSubclassOf(GetType(Intergrator)) And Not Type.IsAbstract Then
                Dim curNew As Intergrator = Activator.CreateInstance(Type)
                AddHandler curNew.OutputText, _
                            AddressOf OutputTextSub
                _Intergrators.Add(curNew.ID, curNew)
            End If
        Next
    End Sub
    Public Sub OutputTextSub(ByVal Text As String)
        RaiseEvent OutputText(Text)
    End Sub
    Public Sub ClearSelected()
        _SelectedIntergrators.Clear()
    End Sub
    Public Sub SetSelected(ByVal Sel As Intergrator)
        _SelectedIntergrators.Add(Sel.ID, Sel)
    End Sub
    Public Sub AddAll()
        ' A copy of the loaded set, so later changes to the selection leave the loaded set whole.
        _SelectedIntergrators = New ListDictionary
        For Each Key As String In _Intergrators.Keys
            _SelectedIntergrators.Add(Key, _Intergrators(Key))
        Next
    End Sub
    ''' <summary>
    ''' Only direct dependencies are added. For example, suppose selected A needs B and C, B is
    ''' loaded but unselected, and C is not loaded: the prompt lists only B, and Yes adds B and
    ''' returns True. No returns False and leaves the selection unchanged. The dependencies of B are
    ''' not followed.
    ''' </summary>
    Public Function CheckSelected() As Boolean
        Dim Addition As New ArrayList
        Dim CurInt As Intergrator
        For Each CurInt In _SelectedIntergrators.Values
            Dim cur As String
            For Each cur In CurInt.Dependancies
                ' The Addition check keeps a dependency listed once when several selected
                ' modules need it. A dependency that no loaded DLL holds cannot be added.
                If _Intergrators.Contains(cur) AndAlso Not _SelectedIntergrators.Contains(cur) AndAlso Not Addition.Contains(_Intergrators(cur)) Then Addition.Add(_Intergrators(cur))
            Next
        Next
        If Addition.Count > 0 Then
            Dim mystring As String = ""
            Dim Curs As Intergrator
            For Each Curs In Addition
                mystring += Curs.Title & vbNewLine
            Next
            If MsgBox("The items you have selected require items that have not been selected. To continue, you must add them. Would you like to add them automatically?" & vbNewLine & vbNewLine & mystring, MsgBoxStyle.YesNo, "Intergrator") = MsgBoxResult.Yes Then
                Dim curtemp As Intergrator
                For Each curtemp In Addition
                    _SelectedIntergrators.Add(curtemp.ID, curtemp)
                Next
            Else
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Each SharedIntergrator installs once into CPPath, and each MainIntergrator installs once per
    ''' theme path, in selection order. The first exception stops the loop, is shown in a dialog and
    ''' gives False, and steps already done are not undone.
    ''' </summary>
    Public Function Install(ByVal CPPath As String, ByVal ThemePaths As String()) As Boolean

        Try
            Dim TP As Intergrator
            For Each TP In _SelectedIntergrators.Values
                If TypeOf TP Is SharedIntergrator Then TP.Install(CPPath)
                If TypeOf TP Is MainIntergrator Then
                    Dim curT As String
                    For Each curT In ThemePaths
                        TP.Install(curT)
                    Next
                End If
            Next
            Return True
        Catch ex As Exception
            Dim NewE As New ExceptionDisplay(ex)
            NewE.ShowDialog()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Works like Install, with Uninstall calls, the same paths and the same stop-at-first-error
    ''' rule.
    ''' </summary>
    Public Function UnInstall(ByVal CPPath As String, ByVal ThemePaths As String()) As Boolean
        Try
            Dim TP As Intergrator
            For Each TP In _SelectedIntergrators.Values
                If TypeOf TP Is SharedIntergrator Then TP.Uninstall(CPPath)
                If TypeOf TP Is MainIntergrator Then
                    Dim curT As String
                    For Each curT In ThemePaths
                        TP.Uninstall(curT)
                    Next
                End If
            Next
            Return True
        Catch ex As Exception
            Dim NewE As New ExceptionDisplay(ex)
            NewE.ShowDialog()
            Return False
        End Try
    End Function
End Class
