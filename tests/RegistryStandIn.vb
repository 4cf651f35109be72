Imports System.IO

''' <summary>
''' Lays a .reg text into Mono's registry folder with the stubs/ stand-in for reg import. The test
''' command sets MONO_REGISTRY_PATH to a folder of its own; each call starts from an empty one.
''' </summary>
Public Module RegistryStandIn

    Public ReadOnly Property RootFolder As String
        Get
            Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
            While Not Directory.Exists(Path.Combine(folder, "stubs"))
                folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
            End While
            Return folder
        End Get
    End Property

    Public Sub Lay(ByVal regText As String)
        Dim machine As String = Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH")
        If String.IsNullOrEmpty(machine) Then
            Throw New InvalidOperationException("Run the tests with MONO_REGISTRY_PATH set to a folder of their own.")
        End If
        For Each hive As String In {"ClassesRoot", "LocalMachine"}
            If Directory.Exists(Path.Combine(machine, hive)) Then Directory.Delete(Path.Combine(machine, hive), True)
        Next
        Dim regFile As String = Path.GetTempFileName()
        File.WriteAllText(regFile, regText)
        Using import As Process = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" ""{1}""", Path.Combine(RootFolder, "stubs", "reg-import.py"), regFile)) With {.UseShellExecute = False})
            import.WaitForExit()
            If import.ExitCode <> 0 Then Throw New InvalidOperationException("reg-import.py failed")
        End Using
        File.Delete(regFile)
    End Sub

    Public ReadOnly Property Office2007 As String
        Get
            Return File.ReadAllText(Path.Combine(RootFolder, "stubs", "office2007.reg"))
        End Get
    End Property

End Module
