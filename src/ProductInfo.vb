''' <summary>
''' Decodes an Office product code, taken from UninstallData.RawData, into descriptive fields by
''' reading characters at fixed positions and mapping codes through LookupTable, Helpers and
''' Messages. ParseLegacy handles the Office 2003 layout and fills most fields with fixed 2003
''' values. Parse handles later platforms: it reads more fields from the code, then chooses Release
''' and ServicePack by the platform passed in, and it refuses Office2003, so callers must pick the
''' parser by platform. Every field starts at a Messages default, and Describe joins the fields that
''' differ from their not-set values into one text. ReleaseInfo carries the release label and
''' current flag that the lookups return.
''' </summary>
Public NotInheritable Class ProductInfo
    Public Platform As OfficeVersion = OfficeVersion.None
    Public ReleaseStage As String = Messages.Default_ReleaseStage
    Public SuiteType As String = Messages.Default_SuiteType
    Public ProductFamily As String = Messages.Default_ProductFamily
    Public ProductNumber As String = Messages.Default_ProductNumber
    Public VersionNumber As String = Messages.Default_VersionNumber
    Public ServicePack As String = Messages.Default_ServicePack
    ''' <summary>
    ''' Stays Nothing until a LookupTable release lookup fills it; Describe leaves it out while
    ''' Nothing.
    ''' </summary>
    Public Release As ReleaseInfo = Nothing
    Public Language As String = Messages.Default_Language
    Public LanguageCode As String = Messages.Default_LanguageCode
    Public Architecture As String = Messages.Default_Architecture
    Public Patch As String = Messages.Default_Patch
    Public ClientFlag As String = Messages.Default_ClientFlag
    Public Signature As String = Messages.Default_Signature
    Public Source As UninstallData = Nothing

    Public Shared Function ParseLegacy(ByVal uninstallData As UninstallData) As ProductInfo
        Dim uninstallKey As String = uninstallData.RawData
        Helpers.ValidateGuid(uninstallKey)

        Dim releaseStage As String = uninstallKey.Substring(1, 1)
        Dim releaseType As String = uninstallKey.Substring(2, 1)
        ' In this layout the release lookup uses the two characters at indexes 3 and 4, and the
        ' language code sits at indexes 5 to 8, where Parse reads the product number instead.
        Dim componentCode As String = uninstallKey.Substring(3, 2)
        Dim languageCode As String = uninstallKey.Substring(5, 4)

        ' A digit other than 0, 1 or 2 is kept as the raw digit and ends up in SuiteType.
        Select Case releaseType
            Case "0"
                releaseType = Messages.SuiteType_Office2003

            Case "1"
                releaseType = Messages.SuiteType_Project2003

            Case "2"
                releaseType = Messages.SuiteType_Visio2003

        End Select

        Dim office As New ProductInfo

        office.Platform = OfficeVersion.Office2003
        office.ReleaseStage = LookupTable.GetReleaseStage(releaseStage)
        office.SuiteType = releaseType
        office.ProductFamily = Messages.ProductFamily_Office2003
        office.ProductNumber = Messages.ProductNumber_Office2003
        ' The version comes from the uninstall data, not the key, and it drives the service pack
        ' choice below.
        office.VersionNumber = uninstallData.Version
        office.Language = Helpers.GetLanguageName(languageCode)
        office.LanguageCode = languageCode
        ' The architecture is always looked up with "0", since the 2003 key is not read for it.
        office.Architecture = LookupTable.GetArchitecture("0")
        office.Patch = Messages.Patch_Office2003
        office.ClientFlag = Messages.ClientFlag_Office2003
        office.Signature = Messages.Signature_Office2003
        office.Release = LookupTable.GetRelease2003(componentCode)
        office.Source = uninstallData

        ' uninstallData.Version must not be Nothing, or Equals throws. Versions outside the four
        ' known ones still get a service pack text through the unknown format.
        If office.VersionNumber.Equals(Messages.VersionNumber2003_1) Then
            office.ServicePack = Messages.ServicePack2003_1
        ElseIf office.VersionNumber.Equals(Messages.VersionNumber2003_2) Then
            office.ServicePack = Messages.ServicePack2003_2
        ElseIf office.VersionNumber.Equals(Messages.VersionNumber2003_3) Then
            office.ServicePack = Messages.ServicePack2003_3
        ElseIf office.VersionNumber.Equals(Messages.VersionNumber2003_4) Then
            office.ServicePack = Messages.ServicePack2003_4
        Else
            office.ServicePack = String.Format(Messages.ServicePackFormat_Unknown2003, office.VersionNumber)
        End If

        Return office
    End Function


    Public Shared Function Parse(ByVal officePlatform As OfficeVersion, ByVal uninstallData As UninstallData) As ProductInfo
        Dim uninstallKey As String = uninstallData.RawData
        Trace.WriteLine(
            String.Format(Messages.Trace_ParsingPlatform, officePlatform, uninstallKey))

        Helpers.ValidateGuid(uninstallKey)

        ' Indexes 0, 9, 14, 19 and 24 are never read; in a braced 38-character GUID these hold the
        ' opening brace and the four hyphens. Substring(26, 11) ends at index 36, just before the
        ' closing brace, so a key shorter than 37 characters makes Substring throw
        ' ArgumentOutOfRangeException.
        Dim releaseStage As String = uninstallKey.Substring(1, 1)
        Dim releaseType As String = uninstallKey.Substring(2, 1)
        Dim versionNumberCode As String = uninstallKey.Substring(3, 2)
        Dim productNumber As String = uninstallKey.Substring(5, 4)
        Dim componentCode As String = uninstallKey.Substring(10, 4)
        Dim languageCode As String = uninstallKey.Substring(15, 4)
        Dim archCode As String = uninstallKey.Substring(20, 1)
        Dim suiteCode As String = uninstallKey.Substring(21, 3)
        Dim buildCode As String = uninstallKey.Substring(25, 1)
        Dim signature As String = uninstallKey.Substring(26, 11)

        Select Case releaseType
            Case "0"
                releaseType = Messages.SuiteType_Office
            Case "1"
                releaseType = Messages.SuiteType_Project
            Case "2"
                releaseType = Messages.SuiteType_Visio
        End Select

        Dim office As New ProductInfo

        office.ReleaseStage = LookupTable.GetReleaseStage(releaseStage)
        office.SuiteType = releaseType
        ' ProductFamily and Patch receive raw key characters, namely the two-character version
        ' code and the three characters at indexes 21 to 23, rather than looked-up labels.
        office.ProductFamily = versionNumberCode
        office.ProductNumber = productNumber
        office.VersionNumber = uninstallData.Version
        office.LanguageCode = languageCode
        office.Language = Helpers.GetLanguageName(languageCode)
        ' Unlike ParseLegacy, architecture and build type are looked up from the key characters at
        ' indexes 20 and 25.
        office.Architecture = LookupTable.GetArchitecture(archCode)
        office.Patch = suiteCode
        office.ClientFlag = LookupTable.GetBuildType(buildCode)
        office.Signature = signature
        office.Source = uninstallData

        ' Traced before the platform switch, so the text never includes Release, shows the
        ' uninstall-data version even for VNext platforms, and is written even when the switch
        ' then throws.
        Trace.WriteLine(
            String.Format(Messages.Trace_ParsedProduct, office.Describe()))

        Select Case officePlatform

            Case OfficeVersion.Office2003
                ' Office2003 is refused only after the whole key has been decoded and traced,
                ' because the 2003 layout places fields differently and is handled by ParseLegacy.
                Throw New NotSupportedException(String.Format(Messages.Error_Office2003NotSupported, officePlatform, Messages.Error_UseLegacyParser))

            Case OfficeVersion.Office2007
                office.Platform = OfficeVersion.Office2007
                ' From 2007 on, the release lookup uses the four characters at indexes 10 to 13
                ' instead of the two used for 2003.
                office.Release = LookupTable.GetRelease2007(componentCode)

                ' Equals is ordinal and case-sensitive, so the version must match a known value
                ' exactly. For example, a version matching none of the four 2007 values gets
                ' ServicePackFormat_Unknown2007 filled with that version.
                If office.VersionNumber.Equals(Messages.VersionNumber2007_1) Then
                    office.ServicePack = Messages.ServicePack2007_1
                ElseIf office.VersionNumber.Equals(Messages.VersionNumber2007_2) Then
                    office.ServicePack = Messages.ServicePack2007_2
                ElseIf office.VersionNumber.Equals(Messages.VersionNumber2007_3) Then
                    office.ServicePack = Messages.ServicePack2007_3
                ElseIf office.VersionNumber.Equals(Messages.VersionNumber2007_4) Then
                    office.ServicePack = Messages.ServicePack2007_4
                Else
                    office.ServicePack = String.Format(Messages.ServicePackFormat_Unknown2007, office.VersionNumber)
                End If

            Case OfficeVersion.Office2010
                office.Platform = OfficeVersion.Office2010
                ' Office2010 knows three versions and Office2013 two; any other version falls to
                ' the matching unknown format.
                office.Release = LookupTable.GetRelease2010(componentCode)

                If office.VersionNumber.Equals(Messages.VersionNumber2010_1) Then
                    office.ServicePack = Messages.ServicePack2010_1
                ElseIf office.VersionNumber.Equals(Messages.VersionNumber2010_2) Then
                    office.ServicePack = Messages.ServicePack2010_2
                ElseIf office.VersionNumber.Equals(Messages.VersionNumber2010_3) Then
                    office.ServicePack = Messages.ServicePack2010_3
                Else
                    office.ServicePack = String.Format(Messages.ServicePackFormat_Unknown2010, office.VersionNumber)
                End If

            Case OfficeVersion.Office2013
                office.Platform = OfficeVersion.Office2013
                office.Release = LookupTable.GetRelease2013(componentCode)

                If office.VersionNumber.Equals(Messages.VersionNumber2013_1) Then
                    office.ServicePack = Messages.ServicePack2013_1
                ElseIf office.VersionNumber.Equals(Messages.VersionNumber2013_2) Then
                    office.ServicePack = Messages.ServicePack2013_2
                Else
                    office.ServicePack = String.Format(Messages.ServicePackFormat_Unknown2013, office.VersionNumber)
                End If

            ' For VNext platforms the version number is replaced, Release stays Nothing and
            ' ServicePack keeps its default.
            Case OfficeVersion.VNext
                office.Platform = OfficeVersion.VNext
                office.VersionNumber = Messages.VersionNumber_VNext

            Case OfficeVersion.VNext2
                office.Platform = OfficeVersion.VNext2
                office.VersionNumber = Messages.VersionNumber_VNext2

            ' Covers None and every value not listed above; nothing is returned for them.
            Case Else
                Throw New NotImplementedException(String.Format(Messages.Error_PlatformNotImplemented, officePlatform, Messages.Error_PlatformNotSupported))

        End Select

        Return office
    End Function

    ''' <summary>
    ''' Appends parts in a fixed order, starting with ReleaseStage unformatted, and skips each field
    ''' that equals its NotSet value, so a field left at its Default appears unless that default
    ''' equals the NotSet text. A string field set to Nothing, such as a Nothing version from
    ''' uninstall data, makes its Equals call throw NullReferenceException.
    ''' </summary>
    Public Function Describe() As String
        Dim sb As String = String.Empty

        If Not ReleaseStage.Equals(Messages.NotSet_ReleaseStage) Then
            sb = ReleaseStage
        End If
        If Not SuiteType.Equals(Messages.NotSet_SuiteType) Then
            sb &= String.Format(Messages.Format_SuiteType, SuiteType)
        End If
        ' The version pair is written only when both ProductFamily and ProductNumber are set; if
        ' either equals its NotSet value, both are left out.
        If Not (ProductFamily.Equals(Messages.NotSet_ProductFamily) OrElse ProductNumber.Equals(Messages.NotSet_ProductNumber)) Then
            sb &= String.Format(Messages.Format_Version, ProductFamily, ProductNumber)
        End If
        If Not VersionNumber.Equals(Messages.NotSet_VersionNumber) Then
            sb &= String.Format(Messages.Format_VersionNumber, VersionNumber)
        End If
        If Not Release Is Nothing Then
            ' Release and Source are tested for Nothing instead of against NotSet text; Source
            ' contributes its own ToText output.
            sb &= String.Format(Messages.Format_Release, Release.Label, Release.IsCurrent)
        End If
        If Not Language.Equals(Messages.NotSet_Language) Then
            sb &= String.Format(Messages.Format_Language, Language)
        End If
        If Not LanguageCode.Equals(Messages.NotSet_LanguageCode) Then
            sb &= String.Format(Messages.Format_LanguageCode, LanguageCode)
        End If
        If Not Architecture.Equals(Messages.NotSet_Architecture) Then
            sb &= String.Format(Messages.Format_Architecture, Architecture)
        End If
        If Not Patch.Equals(Messages.NotSet_Patch) Then
            sb &= String.Format(Messages.Format_Patch, Patch)
        End If
        If Not ClientFlag.Equals(Messages.NotSet_ClientFlag) Then
            sb &= String.Format(Messages.Format_ClientFlag, ClientFlag)
        End If
        If Not Signature.Equals(Messages.NotSet_Signature) Then
            sb &= String.Format(Messages.Format_Signature, Signature)
        End If
        If Not Source Is Nothing Then
            sb &= String.Format(Messages.Format_Source, Source.ToText())
        End If

        Return sb
    End Function


End Class

''' <summary>
''' Holds a release label and a flag, both printed by Describe; instances come from the LookupTable
''' release lookups.
''' </summary>
Public Class ReleaseInfo
    Public Label As String
    Public IsCurrent As Boolean

End Class
