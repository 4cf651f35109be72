' Chooses between a command-line report mode and the interactive window. Given exactly one
' argument, it scans for installed Office products, folds them into one suite record and saves
' that record to the given path. Otherwise it opens MainForm.
Imports System
Imports System.IO
Imports System.Windows.Forms

Module Startup
    ''' <summary>
    ''' The main entry point for the application.
    ''' </summary>
    <STAThread()> _
    Public Sub Main()

        Dim reportPath = String.Empty

        Dim args = Environment.GetCommandLineArgs

        ' Index 0 holds the executable path, so a length of 2 means exactly one user argument; no
        ' argument or several arguments open the window.
        If args.Length = 2 Then
            Try
                reportPath = args(1)
                ' The result is discarded; the call only throws on a malformed path, sending
                ' control to the catch before any scanning.
                Path.GetFullPath(reportPath)

                Dim suite As New OfficeSuite

                Dim scanner As New InstallationScanner
                Dim products = scanner.DetectInstalledVersions()
                If products Is Nothing Then
                    suite.Name = Messages.OFFICE_NOT_DETECTED
                    suite.ServicePack = String.Empty
                    suite.VersionNumber = String.Empty
                    suite.Platform = String.Empty
                Else
                    For Each product In products
                        ' Current releases fill the suite's own details, and a later current one
                        ' overwrites an earlier one; every other product becomes an application
                        ' entry.
                        If product.Release.IsCurrent Then
                            suite.Name = product.Release.Label
                            suite.ServicePack = product.ServicePack
                            suite.VersionNumber = product.VersionNumber
                            suite.Platform = product.Architecture
                        Else
                            Dim application As New OfficeApplication(product.Source.Name, product.Source.Version)
                            suite.Applications.Add(application)
                        End If
                    Next
                End If

                Dim output As New OfficeOutput
                output.Suite = suite
                output.SaveAs(reportPath)
            Catch ex As Exception
                ' Any failure, from path checking through saving, shows only this generic message.
                MessageBox.Show(Messages.OFFICE_DETECT_CORE_ERROR)
            End Try
        Else
            ' Visual styles must be enabled before any form is created.
            System.Windows.Forms.Application.EnableVisualStyles()
            System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(False)
            System.Windows.Forms.Application.Run(New MainForm())
        End If

    End Sub

End Module
