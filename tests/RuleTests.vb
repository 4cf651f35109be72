Imports Microsoft.Win32
Imports Xunit

''' <summary>The rules of product codes and lookups that detection rests on.</summary>
Public Class RuleTests

    ''' <summary>
    ''' Each row gives a malformed code, the message format ValidateGuid must throw with, and the
    ''' two values filled into it. The second value is the code without its braces, except in the
    ''' length case, which reports the code as given.
    ''' </summary>
    <Theory>
    <InlineData("90120000-0030-0000-0000-0000000FF1CE", Messages.EXCEPTION_MISSING_CURLY_BRACKETS, "90120000-0030-0000-0000-0000000FF1CE", Nothing)>
    <InlineData("{90120000-0030-0000-0000-0000000FF1C}", Messages.EXCEPTION_WRONG_LENGTH, 37, "{90120000-0030-0000-0000-0000000FF1C}")>
    <InlineData("{90120000-0030-0000-0000a0000000FF1CE}", Messages.EXCEPTION_WRONG_DASH_COUNT, 3, "90120000-0030-0000-0000a0000000FF1CE")>
    <InlineData("{9012000-00300-0000-0000-0000000FF1CE}", Messages.EXCEPTION_WRONG_SEGMENT_LENGTH_0, 7, "9012000-00300-0000-0000-0000000FF1CE")>
    <InlineData("{90120000-003-00000-0000-0000000FF1CE}", Messages.EXCEPTION_WRONG_SEGMENT_LENGTH_1, 3, "90120000-003-00000-0000-0000000FF1CE")>
    <InlineData("{90120000-0030-000-00000-0000000FF1CE}", Messages.EXCEPTION_WRONG_SEGMENT_LENGTH_2, 3, "90120000-0030-000-00000-0000000FF1CE")>
    <InlineData("{90120000-0030-0000-000-00000000FF1CE}", Messages.EXCEPTION_WRONG_SEGMENT_LENGTH_3, 3, "90120000-0030-0000-000-00000000FF1CE")>
    <InlineData("{90120000-0030-0000-0000-0000000FF1C}}", Messages.EXCEPTION_WRONG_SEGMENT_LENGTH_4, 11, "90120000-0030-0000-0000-0000000FF1C")>
    Public Sub ValidateGuidRefusesMalformedCodes(ByVal code As String, ByVal format As String, ByVal first As Object, ByVal second As String)
        ' Assert.Throws matches the exact type, so a subclass of ArgumentException would fail. A
        ' Nothing second value formats as empty text.
        Dim ex As ArgumentException = Assert.Throws(Of ArgumentException)(Sub() Helpers.ValidateGuid(code))
        ' In the last row the doubled closing brace keeps the length at 38. The expected code has
        ' both braces removed, which leaves a last segment of 11 characters.
        Assert.Equal(String.Format(format, first, second), ex.Message)
    End Sub

    ''' <summary>
    ''' Name is fixed. Version must be set, because the service-pack checks call Equals on it.
    ''' </summary>
    Private Shared Function Entry(ByVal code As String, ByVal version As String) As UninstallData
        Return New UninstallData() With {.RawData = code, .Name = "Entry", .Version = version}
    End Function

    ''' <summary>
    ''' Parse reads characters 10 to 13 as the release code, so 0030 and 0011 pick the suites. It
    ''' reads character 20 as the architecture, where 1 in the 2013 row gives 64-bit, and 0000 at 15
    ''' to 18 gives the neutral language. The 2010 version matches none of the known ones, so the
    ''' unknown-update format is expected.
    ''' </summary>
    <Theory>
    <InlineData(OfficeVersion.Office2007, "{90120000-0030-0000-0000-0000000FF1CE}", "12.0.6612.1000", "Microsoft Office Enterprise 2007", "Service Pack 3", "32-bit")>
    <InlineData(OfficeVersion.Office2010, "{90140000-0011-0000-0000-0000000FF1CE}", "14.0.9999.1000", "Microsoft Office Professional Plus 2010", "Unknown update (Office 2010 14.0.9999.1000)", "32-bit")>
    <InlineData(OfficeVersion.Office2013, "{90150000-0011-0000-1000-0000000FF1CE}", "15.0.4569.1506", "Microsoft Office Professional Plus 2013", "Service Pack 1", "64-bit")>
    Public Sub ParseDecodesEachPlatform(ByVal platform As OfficeVersion, ByVal code As String, ByVal version As String, ByVal label As String, ByVal servicePack As String, ByVal bits As String)
        Dim info As ProductInfo = ProductInfo.Parse(platform, Entry(code, version))

        Assert.Equal(platform, info.Platform)
        Assert.Equal(label, info.Release.Label)
        Assert.True(info.Release.IsCurrent)
        Assert.Equal(servicePack, info.ServicePack)
        Assert.Equal(bits, info.Architecture)
        Assert.Equal("Language neutral", info.Language)
    End Sub

    <Fact>
    Public Sub ParseNamesLaterVersionsAndRefusesOthers()
        ' The supplied version text is replaced by the Messages constant, and no release lookup
        ' runs.
        Dim vNext As ProductInfo = ProductInfo.Parse(OfficeVersion.VNext, Entry("{90160000-0011-0000-0000-0000000FF1CE}", "16.0.4266.1001"))
        Assert.Equal(Messages.VersionNumber_VNext, vNext.VersionNumber)
        Assert.Null(vNext.Release)
        Assert.Equal(Messages.VersionNumber_VNext2, ProductInfo.Parse(OfficeVersion.VNext2, Entry("{90170000-0011-0000-0000-0000000FF1CE}", "17.0")).VersionNumber)

        ' Office2003 is refused even with a valid code, while None falls to Case Else.
        Assert.Throws(Of NotSupportedException)(Function() ProductInfo.Parse(OfficeVersion.Office2003, Entry("{90120000-0030-0000-0000-0000000FF1CE}", "12.0.6612.1000")))
        Assert.Throws(Of NotImplementedException)(Function() ProductInfo.Parse(OfficeVersion.None, Entry("{90120000-0030-0000-0000-0000000FF1CE}", "12.0.6612.1000")))
    End Sub

    <Fact>
    Public Sub ParseLegacyDecodesAnOffice2003Code()
        ' ParseLegacy reads index 1 as the release stage and index 2, here 0, as the Office 2003
        ' suite type. It reads 0409 at indexes 5 to 8 as the language code.
        Dim info As ProductInfo = ProductInfo.ParseLegacy(Entry("{90110409-6000-11D3-8CFE-0150048383C9}", "11.0.8173.0"))

        Assert.Equal(OfficeVersion.Office2003, info.Platform)
        Assert.Equal("Microsoft Office Professional Enterprise Edition 2003", info.Release.Label)
        Assert.True(info.Release.IsCurrent)
        Assert.Equal("Service Pack 3", info.ServicePack)
        Assert.Equal("English (United States)", info.Language)
        Assert.Equal(Messages.SuiteType_Office2003, info.SuiteType)
        Assert.Equal("Release to manufacturing", info.ReleaseStage)
    End Sub

    <Fact>
    Public Sub GetLanguageNameReadsCodesInAnyCaseAndNamesUnknownOnes()
        ' A lower-case code is accepted, and an unknown code yields a name from the
        ' UNKNOWN_LANGUAGE format rather than an error.
        Assert.Equal("French (France)", Helpers.GetLanguageName("040c"))
        Assert.Equal(String.Format(Messages.UNKNOWN_LANGUAGE, "zz99"), Helpers.GetLanguageName("zz99"))
    End Sub

    <Fact>
    Public Sub ReleaseLookupTellsSuitesFromComponents()
        ' IsCurrent tells a suite from a component, and JobTests uses it to single out the suite.
        ' An unlisted code gets a default label holding the code and counts as a component.
        Dim suite As ReleaseInfo = LookupTable.GetRelease2007("0030")
        Dim component As ReleaseInfo = LookupTable.GetRelease2007("0016")
        Dim unknown As ReleaseInfo = LookupTable.GetRelease2007("FFFF")

        Assert.True(suite.IsCurrent)
        Assert.Equal("Microsoft Office Enterprise 2007", suite.Label)
        Assert.False(component.IsCurrent)
        Assert.Equal("Microsoft Office Excel 2007", component.Label)
        Assert.False(unknown.IsCurrent)
        Assert.Equal(String.Format(Messages.Sum_Six_DEFAULT, "FFFF"), unknown.Label)
    End Sub

End Class

''' <summary>Registry reads and the version key, on a registry laid by the stubs/ stand-in.</summary>
<Collection("Registry")>
Public Class RegistryRuleTests

    ''' <summary>
    ''' Shares the Registry collection with JobTests, so xUnit runs them one after another rather
    ''' than in parallel over the same registry folder.
    ''' </summary>
    Private Const Key As String = "SOFTWARE\Test"

    <Fact>
    Public Sub RegistryReadsFallBackToTheirDefaults()
        ' Text is a string and Number is a dword of 12. A read whose value has the other type, or
        ' whose key or name is missing, returns the given default. ReadInstallEntries returns
        ' Nothing, not an empty list, for a missing key.
        RegistryStandIn.Lay("[HKEY_LOCAL_MACHINE\SOFTWARE\Test]" & vbLf & """Text""=""x""" & vbLf & """Number""=dword:0000000c" & vbLf)

        Assert.Equal("x", Helpers.ReadRegistryString(Registry.LocalMachine, Key, "Text", "default"))
        Assert.Equal("default", Helpers.ReadRegistryString(Registry.LocalMachine, Key, "Number", "default"))
        Assert.Equal("default", Helpers.ReadRegistryString(Registry.LocalMachine, "SOFTWARE\Missing", "Text", "default"))
        Assert.Equal(12, Helpers.ReadRegistryInt(Registry.LocalMachine, Key, "Number", -1))
        Assert.Equal(-1, Helpers.ReadRegistryInt(Registry.LocalMachine, Key, "Text", -1))
        Assert.Equal(-1, Helpers.ReadRegistryInt(Registry.LocalMachine, Key, "Absent", -1))
        Assert.Null(Helpers.ReadInstallEntries(Registry.LocalMachine, "SOFTWARE\Missing", Messages.Uninstall_Filter))
    End Sub

    <Fact>
    Public Sub DetectInstalledVersionsRefusesUnsupportedAndUnknownVersions()
        ' A CurVer naming an unsupported version makes the scanner return Nothing, while an empty
        ' registry makes it throw NotSupportedException instead.
        RegistryStandIn.Lay("[HKEY_CLASSES_ROOT\Word.Application\CurVer]" & vbLf & "@=""" & Messages.Version_Unsupported3 & """" & vbLf)
        Assert.Null(New InstallationScanner().DetectInstalledVersions())

        RegistryStandIn.Lay(String.Empty)
        Assert.Throws(Of NotSupportedException)(Function() New InstallationScanner().DetectInstalledVersions())
    End Sub

End Class
