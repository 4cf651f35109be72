Imports System.IO
Imports Microsoft.Win32
Imports Xunit

''' <summary>One test a job, through the program's own code.</summary>
<Collection("Registry")>
Public Class JobTests

    ''' <summary>
    ''' Lays the 2007 stub registry and runs the scanner. Single needs exactly one product with
    ''' IsCurrent set. Every product must also carry a Release, because a Nothing Release would
    ''' throw inside the lambda.
    ''' </summary>
    <Fact>
    Public Sub DetectsTheInstalledOfficeFromTheRegistry()
        RegistryStandIn.Lay(RegistryStandIn.Office2007)

        Dim products As List(Of ProductInfo) = New InstallationScanner().DetectInstalledVersions()

        Assert.Equal(3, products.Count)
        Dim suite As ProductInfo = products.Single(Function(p) p.Release.IsCurrent)
        Assert.Equal(OfficeVersion.Office2007, suite.Platform)
        Assert.Equal("Microsoft Office Enterprise 2007", suite.Release.Label)
        Assert.Equal("Service Pack 3", suite.ServicePack)
        Assert.Equal("12.0.6612.1000", suite.VersionNumber)
        Assert.Equal("32-bit", suite.Architecture)
        ' Component names are sorted first, so the check ignores the order in which the scanner
        ' returns products.
        Assert.Equal({"Microsoft Office Excel MUI (English) 2007", "Microsoft Office Word MUI (English) 2007"},
                     products.Where(Function(p) Not p.Release.IsCurrent).Select(Function(p) p.Source.Name).OrderBy(Function(n) n).ToArray())

        ' On 32-bit Windows there is no Wow6432Node, and Office writes under the native key.
        RegistryStandIn.Lay(RegistryStandIn.Office2007.Replace("SOFTWARE\Wow6432Node\", "SOFTWARE\"))
        ' Getting the same count from the native key alone shows that the scanner reads both
        ' locations.
        Assert.Equal(3, New InstallationScanner().DetectInstalledVersions().Count)
    End Sub

    <Fact>
    Public Sub CommandLineModeWritesTheReport()
        RegistryStandIn.Lay(RegistryStandIn.Office2007)
        ' A fresh GUID name means no file exists beforehand, so anything Load reads was written by
        ' the program.
        Dim report As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xml")
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TelraRenOfficeDetectorProperties.exe")

        ' WaitForExit returns False after sixty seconds, which fails the test instead of hanging
        ' on a program that never exits.
        Using program As Process = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}""", exe, report)) With {.UseShellExecute = False})
            Assert.True(program.WaitForExit(60000))
        End Using

        ' The file is deleted before the assertions, so it is not left behind when one fails.
        ' Platform carries the architecture text, and the two applications are the two components.
        Dim suite As OfficeSuite = OfficeOutput.Load(report).Suite
        File.Delete(report)
        Assert.Equal("Microsoft Office Enterprise 2007", suite.Name)
        Assert.Equal("Service Pack 3", suite.ServicePack)
        Assert.Equal("12.0.6612.1000", suite.VersionNumber)
        Assert.Equal("32-bit", suite.Platform)
        Assert.Equal(2, suite.Applications.Count)
    End Sub

    <Fact>
    Public Sub AcceptedDisclaimerIsWhatMainFormReads()
        ' Lay clears only ClassesRoot and LocalMachine, so the accept value under CurrentUser is
        ' deleted here. False lets the delete pass when the key is absent, and the read then
        ' returns the default.
        Registry.CurrentUser.DeleteSubKeyTree(Messages.Accept_Registry_Key, False)
        Assert.Equal("0", Helpers.ReadRegistryString(Registry.CurrentUser, Messages.Accept_Registry_Key, Messages.Accept_Registry_Value, "0"))

        Using form As New AgreementForm()
            form.Show()
            ' The button is looked up by name among the form's direct controls, and PerformClick
            ' raises its Click as a user's click would.
            DirectCast(form.Controls(Messages.sName_Button_Ok), System.Windows.Forms.Button).PerformClick()
        End Using

        Assert.NotEqual("0", Helpers.ReadRegistryString(Registry.CurrentUser, Messages.Accept_Registry_Key, Messages.Accept_Registry_Value, "0"))
    End Sub

End Class

''' <summary>The report saved to XML and loaded back.</summary>
Public Class ReportTests

    <Fact>
    Public Sub SavedReportLoadsBack()
        ' Applications is added to without assigning a list, relying on its getter to create one.
        Dim file As String = Path.GetTempFileName()
        Dim output As New OfficeOutput()
        output.Suite = New OfficeSuite() With {.Name = "Microsoft Office Enterprise 2007", .ServicePack = "Service Pack 3", .Platform = "32-bit", .VersionNumber = "12.0.6612.1000"}
        output.Suite.Applications.Add(New OfficeApplication("Microsoft Office Word MUI (English) 2007", "12.0.6612.1000"))

        output.SaveAs(file)
        Dim loaded As OfficeSuite = OfficeOutput.Load(file).Suite
        IO.File.Delete(file)

        Assert.Equal("Microsoft Office Enterprise 2007", loaded.Name)
        Assert.Equal("Service Pack 3", loaded.ServicePack)
        Assert.Equal("32-bit", loaded.Platform)
        Assert.Equal("12.0.6612.1000", loaded.VersionNumber)
        Assert.Equal("Microsoft Office Word MUI (English) 2007", loaded.Applications.Single().Name)
    End Sub

    <Fact>
    Public Sub LoadOfACorruptFileNamesTheFile()
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllText(file, "<officeoutput><OfficeSuite name=")

        ' Assert.Throws wants the exact type, which holds because Load wraps the deserializer's
        ' error in a plain Exception. StartsWith is used because the message goes on with that
        ' error's own text.
        Dim ex As Exception = Assert.Throws(Of Exception)(Sub() OfficeOutput.Load(file))
        IO.File.Delete(file)

        Assert.StartsWith(Messages.Error_LoadingFile & file & Messages.Error_MakeSureNotCorrupt, ex.Message)
    End Sub

End Class
