' Picks the installed Office version from the default value of a program-ID key under
' HKEY_CLASSES_ROOT, then reads uninstall entries from HKEY_LOCAL_MACHINE and turns each into a
' ProductInfo. DetectInstalledVersions is the entry point: four listed version strings yield
' Nothing, six others map to an OfficeVersion passed to ScanVersion, and any other value raises
' NotSupportedException. ScanVersion reads one key for Office 2003, or a native and a Wow64 key
' otherwise, tracing the counts and each parsed product. The class keeps no state, so each call
' rereads the registry.
Imports Microsoft.Win32

Public NotInheritable Class InstallationScanner

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Builds a new list on every call, empty when no entries are read; for later versions, native
    ''' entries come first and Wow64 entries after them, each group in the order ReadInstallEntries
    ''' returns it.
    ''' </summary>
    Private Function ScanVersion(ByVal version As OfficeVersion) As List(Of ProductInfo)
        Dim result As New List(Of ProductInfo)()

        ' Office 2003 entries come from their own key and go through the legacy parser, which
        ' sets their platform as Parse does for the later versions.
        If version = OfficeVersion.Office2003 Then
            Trace.WriteLine(Messages.Trace_Scanning2003)
            Dim legacyEntries As List(Of UninstallData) = Helpers.ReadInstallEntries(Registry.LocalMachine, Messages.Uninstall2003_Key, Messages.Uninstall2003_Filter)
            Trace.WriteLine(String.Format(Messages.Trace_Found2003, legacyEntries.Count))
            For Each entry As UninstallData In legacyEntries
                Dim info As ProductInfo = ProductInfo.ParseLegacy(entry)
                result.Add(info)
                Trace.WriteLine(info.Describe())
            Next
        Else
            Trace.WriteLine(Messages.Trace_ScanningNative)
            Dim nativeEntries As List(Of UninstallData) = Helpers.ReadInstallEntries(Registry.LocalMachine, Messages.Uninstall_Key, Messages.Uninstall_Filter)
            Trace.WriteLine(String.Format(Messages.Trace_FoundNative, nativeEntries.Count))
            Trace.WriteLine(Messages.Trace_ScanningWow64)
            ' 32-bit Windows has no Wow64 key, and ReadInstallEntries then returns Nothing.
            Dim wowEntries As List(Of UninstallData) = If(Helpers.ReadInstallEntries(Registry.LocalMachine, Messages.UninstallWow64_Key, Messages.UninstallWow64_Filter), New List(Of UninstallData)())
            Trace.WriteLine(String.Format(Messages.Trace_FoundWow64, wowEntries.Count))

            ' Every entry is parsed with the version chosen from the program ID, not with one read
            ' from the entry itself.
            For Each entry As UninstallData In nativeEntries
                Dim info As ProductInfo = ProductInfo.Parse(version, entry)
                result.Add(info)
                Trace.WriteLine(String.Format(Messages.Trace_NativeProduct, info.Describe()))
            Next

            For Each entry As UninstallData In wowEntries
                Dim info As ProductInfo = ProductInfo.Parse(version, entry)
                result.Add(info)
                Trace.WriteLine(String.Format(Messages.Trace_Wow64Product, info.Describe()))
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' Maps the program ID's default value to a scan; for example, a value equal to
    ''' Messages.Version_2010 runs ScanVersion(OfficeVersion.Office2010) and returns that list.
    ''' </summary>
    Public Function DetectInstalledVersions() As List(Of ProductInfo)
        Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(Messages.Office_ProgId_Key, False)
        Dim version As String
        ' A missing key or default value becomes Unknown_Version, which reaches the exception
        ' below unless it equals one of the listed cases.
        If key Is Nothing Then
            version = Messages.Unknown_Version
        Else
            ' GetValue returns the supplied default when the key has no default value, so version
            ' is set on both branches.
            version = key.GetValue("", Messages.Unknown_Version).ToString()
            ' The key is closed right after the read because nothing later uses it.
            key.Close()
        End If

        If version IsNot Nothing Then
            Select Case version
                Case Messages.Version_Unsupported1
                    Return Nothing
                Case Messages.Version_Unsupported2
                    Return Nothing
                Case Messages.Version_Unsupported3
                    Return Nothing
                Case Messages.Version_Unsupported4
                    Return Nothing
                Case Messages.Version_2003
                    Return ScanVersion(OfficeVersion.Office2003)
                Case Messages.Version_2007
                    Return ScanVersion(OfficeVersion.Office2007)
                Case Messages.Version_2010
                    Return ScanVersion(OfficeVersion.Office2010)
                Case Messages.Version_2013
                    Return ScanVersion(OfficeVersion.Office2013)
                Case Messages.Version_VNext
                    Return ScanVersion(OfficeVersion.VNext)
                Case Messages.Version_VNext2
                    Return ScanVersion(OfficeVersion.VNext2)
            End Select
        End If

        ' Reached for any value that matches no case, and the message includes the value that was
        ' read.
        Throw New NotSupportedException(String.Format(Messages.Template_Unsupported_Version, version))
    End Function

End Class
