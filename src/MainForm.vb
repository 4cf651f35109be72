' Checks the agreement flag at load, then scans for Office installations and shows the current
' release through four picture boxes, two labels and a log box. Load and Save each create their
' own InstallationScanner, so each rescans the registry; Save copies the results into an
' OfficeSuite inside an OfficeOutput and writes it to the chosen file. Each handler catches
' exceptions and reports the message instead of letting it escape.
Imports Microsoft.Win32

''' <summary>
''' Office Detector Main Form
''' </summary>
Partial Public Class MainForm

    Public Sub New()
        ' The Me.InitializeComponent call is required for Windows Forms designer support.
        Me.InitializeComponent()
    End Sub


    ''' <summary>
    ''' One handler serves four menu items, told apart by reference comparison with sender; any
    ''' other sender does nothing, and errors such as a failed Readme open appear in an error box.
    ''' </summary>
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If sender Is menuItemExit Then
                Application.Exit()
            ElseIf sender Is menuItemReadme Then
                Helpers.OpenInShell(Messages.Readme_File)
            ElseIf sender Is menuItemClear Then
                MessageBox.Show(Messages.NotImplemented)
            ElseIf sender Is menuItemAbout Then
                Using ai As New AboutBox()
                    ai.ShowDialog()
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format(Messages.Template_Error_Message, ex.Message), Messages.Error_Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Starts as OK so that a user who has already accepted skips the dialog and goes
            ' straight to the scan.
            Dim dr As DialogResult = DialogResult.OK
            ' Any stored value other than "0" counts as accepted; a missing value reads as the "0"
            ' default, so the agreement is shown.
            If Not Helpers.ReadRegistryString(Registry.CurrentUser, Messages.Accept_Registry_Key, Messages.Accept_Registry_Value, "0").Equals("0") Then
                ' Do nothing
            Else

                Using dx As New AgreementForm()
                    dr = dx.ShowDialog()

                    ' Application.Exit does not end this method, but dr is then Cancel, so the
                    ' scan below is skipped; any other non-OK result skips it too.
                    If dr = DialogResult.Cancel Then
                        Application.Exit()
                    End If

                End Using

            End If

            If dr = DialogResult.OK Then

                ' All boxes start hidden so that only those matching a detected current product
                ' become visible.
                pictureBox1.Visible = False
                pictureBox2.Visible = False
                pictureBox3.Visible = False
                pictureBox4.Visible = False

                Dim d As New InstallationScanner()
                ' Detect Installations
                Dim li As List(Of ProductInfo) = d.DetectInstalledVersions()

                ' Nothing comes from a version string the scanner lists as unsupported; an unknown
                ' version instead throws and lands in the catch below.
                If li Is Nothing Then
                    richTextBox1.AppendText(Messages.NoInstallationMessage)
                    Return
                End If

                For Each i As ProductInfo In li

                    ' Each current product rewrites both labels, so when several are current the
                    ' last one in the list, Wow64 entries after native ones, stays shown.
                    If i.Release.IsCurrent Then

                        Select Case i.Platform

                            ' None, VNext and VNext2 have no picture box, but the labels below are
                            ' still updated for them.
                            Case OfficeVersion.None
                                Exit Select
                            Case OfficeVersion.Office2003
                                pictureBox1.Visible = True
                                Exit Select
                            Case OfficeVersion.Office2007
                                pictureBox2.Visible = True
                                Exit Select
                            Case OfficeVersion.Office2010
                                pictureBox3.Visible = True
                                Exit Select
                            Case OfficeVersion.Office2013
                                pictureBox4.Visible = True
                                Exit Select
                            Case OfficeVersion.VNext
                                Exit Select
                            Case OfficeVersion.VNext2
                                Exit Select
                        End Select

                        lblLabelTitle.Text = String.Format(Messages.Template_Office_Versions, i.Release.Label, i.ServicePack)

                        label1.Text = String.Format(Messages.Template_Edition, i.VersionNumber, i.Architecture)

                    Else

                        richTextBox1.AppendText(String.Format(Messages.Skipping_Unmounted_Install, i.Source.Name))

                    End If
                Next

            End If
        Catch ex As Exception
            richTextBox1.AppendText(String.Format(Messages.Load_Error_Message, ex.Message, ex.StackTrace))
        End Try
    End Sub


    Private Sub SaveClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' Determine if filename is empty
                If saveFileDialog1.FileName.Length = 0 Then
                    ' Show no filename error message
                    MessageBox.Show(Messages.MessageNoFilename)
                    Return
                End If

                ' Detect products on machine
                Dim ob As New OfficeSuite()

                Dim d As New InstallationScanner()
                ' Detect Installations
                Dim li As List(Of ProductInfo) = d.DetectInstalledVersions()

                ' An unsupported version still produces a file, with the not-detected name and
                ' empty fields.
                If li Is Nothing Then

                    ob.Name = Messages.OFFICE_NOT_DETECTED
                    ob.ServicePack = String.Empty
                    ob.VersionNumber = String.Empty
                    ob.Platform = String.Empty

                Else

                    For Each i As ProductInfo In li
                        ' Non-current products become OfficeApplication entries; current ones
                        ' overwrite the suite fields, so the last current product wins, as it does
                        ' on the form.
                        If Not i.Release.IsCurrent Then
                            Dim app As New OfficeApplication(i.Source.Name, i.Source.Version)
                            ob.Applications.Add(app)
                            Continue For
                        End If

                        ob.Name = i.Release.Label
                        ob.ServicePack = i.ServicePack
                        ob.VersionNumber = i.VersionNumber
                        ob.Platform = i.Architecture

                    Next

                End If
                ' Save file on location
                Dim output As New OfficeOutput()
                output.Suite = ob
                output.SaveAs(saveFileDialog1.FileName)

            End If

        Catch ex As Exception
            ' Save errors, including an unsupported-version exception from the scanner, are
            ' appended to the log rather than shown in a box.
            richTextBox1.AppendText(String.Format(Messages.Exception_Error_Message, ex.Message, ex.StackTrace))
        End Try
    End Sub


    Private Sub CatchFileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

    End Sub

End Class
