Imports System.IO

''' <summary>
''' The parent side of every test: a game folder of its own (stbc.exe, FoundationConfig.py, the
''' two ship tables) with its own registry (HOME and MONO_REGISTRY_PATH) naming it in the value
''' LoadSettings reads, a folder of packages, and Run, which starts the program on them.
''' </summary>
Friend Class GameFolder

    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "bcmi-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Game As String = Path.Combine(Root, "bc")
    Public ReadOnly Mods As String = Path.Combine(Root, "mods")

    Public Sub New(Optional ByVal blnValid As Boolean = True, Optional ByVal blnFoundation As Boolean = True)
        Directory.CreateDirectory(Mods)
        If blnValid Then Write("\stbc.exe", "")
        If blnFoundation Then
            Write("\scripts\Custom\FoundationConfig.py", "")
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Foundation", "FoundationConfig.py"), FileOf("\scripts\Custom\FoundationConfig.py"), True)
        End If
        Write("\data\TGL\Ships.TGL", "Galaxy" & vbTab & "Galaxy" & vbTab & vbLf)
        Write("\data\TGL\QuickBattle\QuickBattle.TGL", "Galaxy" & vbTab & "Galaxy" & vbTab & vbLf)
        SetValue(Path.Combine(Root, "reg", "LocalMachine", "software", "activision", "star trek: bridge commander", "v1.0"), "INSTALLPATH", WinPath(Game))
    End Sub

    ''' <summary>A path in the Windows form the program keeps: "/tmp/x" gives "\tmp\x".</summary>
    Public Shared Function WinPath(ByVal strPath As String) As String
        Return strPath.Replace("/", "\")
    End Function

    ''' <summary>A file of the game folder, named as in a package header: "\data\readme.txt".</summary>
    Public Function FileOf(ByVal strHeaderPath As String) As String
        Return Game & strHeaderPath.Replace("\", "/")
    End Function

    Public Sub Write(ByVal strHeaderPath As String, ByVal strContent As String)
        Directory.CreateDirectory(Path.GetDirectoryName(FileOf(strHeaderPath)))
        File.WriteAllText(FileOf(strHeaderPath), strContent)
    End Sub

    Public Function Read(ByVal strHeaderPath As String) As String
        Return File.ReadAllText(FileOf(strHeaderPath))
    End Function

    Public Function Exists(ByVal strHeaderPath As String) As Boolean
        Return File.Exists(FileOf(strHeaderPath))
    End Function

    ''' <summary>Writes mods/name.BCMod from header paths and contents in turn; returns its Windows path.</summary>
    Public Function Package(ByVal strName As String, ByVal ParamArray strFiles() As String) As String
        Dim strHeader As String = "", strData As String = ""
        For i As Integer = 0 To strFiles.Length - 1 Step 2
            strHeader &= strFiles(i) & vbCrLf
            strData &= strFiles(i + 1) & vbCrLf & "===Next File===" & vbCrLf
        Next
        File.WriteAllText(Path.Combine(Mods, strName & ".BCMod"), "Test package " & strName & vbCrLf & vbCrLf & strHeader & ";" & vbCrLf & strData)
        Return WinPath(Path.Combine(Mods, strName & ".BCMod"))
    End Function

    Private Function SettingsKey() As String
        Return Path.Combine(Root, "home", ".mono", "registry", "CurrentUser", "software", "vb and vba program settings", "bc-mod installer", "settings")
    End Function

    ''' <summary>A value the program stores with SaveSetting, or Nothing.</summary>
    Public Function Setting(ByVal strName As String) As String
        Return ValueOf(SettingsKey(), strName)
    End Function

    Public Sub SetSetting(ByVal strName As String, ByVal strValue As String)
        SetValue(SettingsKey(), strName, strValue)
    End Sub

    ''' <summary>A value under HKEY_CLASSES_ROOT, key given as "bc-mod\shell\install bc-mod\command".</summary>
    Public Function ClassesRootValue(ByVal strKey As String, ByVal strName As String) As String
        Return ValueOf(Path.Combine(Root, "reg", "ClassesRoot", strKey.Replace("\", "/")), strName)
    End Function

    Private Shared Function ValueOf(ByVal strKey As String, ByVal strName As String) As String
        Dim strFile As String = Path.Combine(strKey, "values.xml")
        If Not File.Exists(strFile) Then Return Nothing
        For Each value As XElement In XDocument.Load(strFile).Root.Elements("value")
            If value.Attribute("name").Value = strName Then Return value.Value
        Next
        Return Nothing
    End Function

    Private Shared Sub SetValue(ByVal strKey As String, ByVal strName As String, ByVal strValue As String)
        Dim strFile As String = Path.Combine(strKey, "values.xml")
        Dim values As XElement = If(File.Exists(strFile), XDocument.Load(strFile).Root, New XElement("values"))
        values.Elements("value").Where(Function(v) v.Attribute("name").Value = strName).Remove()
        values.Add(New XElement("value", New XAttribute("name", strName), New XAttribute("type", "string"), strValue))
        Directory.CreateDirectory(strKey)
        values.Save(strFile)
    End Sub

    ''' <summary>
    ''' Starts the program under Mono with this one argument (none for "", quoted as the shell verbs quote it) and the scenario (a Public Shared Sub of
    ''' the test class) to run in it; answers go to its dialogs in turn. Returns what it wrote, once it
    ''' has ended with code 0.
    ''' </summary>
    Public Function Run(ByVal strArgument As String, ByVal testClass As Type, ByVal strScenario As String, ByVal ParamArray strAnswers() As String) As String
        Dim strExe As String = New Uri(GetType(Harness).Assembly.CodeBase).LocalPath
        Dim info As New ProcessStartInfo("mono", "'" & strExe & "'" & If(strArgument = "", "", " '" & strArgument & "'")) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        info.EnvironmentVariables("HOME") = Path.Combine(Root, "home")
        info.EnvironmentVariables("MONO_REGISTRY_PATH") = Path.Combine(Root, "reg")
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        info.EnvironmentVariables("BCMI_SCENARIO") = If(strScenario Is Nothing, "", testClass.AssemblyQualifiedName & ":" & strScenario)
        info.EnvironmentVariables("BCMI_ANSWERS") = Join(strAnswers, "|")
        Using child As Process = Process.Start(info)
            Dim output = child.StandardOutput.ReadToEndAsync()
            Dim errors = child.StandardError.ReadToEndAsync()
            If Not child.WaitForExit(120000) Then
                child.Kill()
                Throw New TimeoutException("the program did not end: " & errors.Result)
            End If
            Dim strOutput As String = output.Result & errors.Result
            File.AppendAllText(Path.Combine(Root, "output.log"), "RUN " & strArgument & vbLf & strOutput)
            Assert.True(child.ExitCode = 0, "exit code " & child.ExitCode & ": " & strOutput)
            If strScenario IsNot Nothing Then Assert.Contains("SCENARIO DONE", strOutput)
            Return strOutput
        End Using
    End Function

End Class
