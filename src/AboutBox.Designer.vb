Partial Public Class AboutBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.logoPictureBox = New System.Windows.Forms.PictureBox()
        Me.labelProductName = New System.Windows.Forms.Label()
        Me.labelVersion = New System.Windows.Forms.Label()
        Me.labelCompanyName = New System.Windows.Forms.Label()
        Me.okButton = New System.Windows.Forms.Button()
        CType(Me.logoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'logoPictureBox
        '
        Me.logoPictureBox.Image = Global.TelraRen.OfficeDetector.Properties.Resources.OfficeDetectorLogo1
        Me.logoPictureBox.Location = New System.Drawing.Point(12, 12)
        Me.logoPictureBox.Name = Messages.sName_AboutLogo
        Me.logoPictureBox.Size = New System.Drawing.Size(64, 64)
        Me.logoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.logoPictureBox.TabIndex = 0
        Me.logoPictureBox.TabStop = False
        '
        'labelProductName
        '
        Me.labelProductName.AutoSize = True
        Me.labelProductName.Location = New System.Drawing.Point(90, 12)
        Me.labelProductName.Name = Messages.sName_AboutProductName
        Me.labelProductName.TabIndex = 1
        '
        'labelVersion
        '
        Me.labelVersion.AutoSize = True
        Me.labelVersion.Location = New System.Drawing.Point(90, 36)
        Me.labelVersion.Name = Messages.sName_AboutVersion
        Me.labelVersion.TabIndex = 2
        '
        'labelCompanyName
        '
        Me.labelCompanyName.AutoSize = True
        Me.labelCompanyName.Location = New System.Drawing.Point(90, 60)
        Me.labelCompanyName.Name = Messages.sName_AboutCompanyName
        Me.labelCompanyName.TabIndex = 3
        '
        'okButton
        '
        Me.okButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.okButton.Location = New System.Drawing.Point(237, 90)
        Me.okButton.Name = Messages.sName_AboutOk
        Me.okButton.Size = New System.Drawing.Size(75, 23)
        Me.okButton.TabIndex = 4
        Me.okButton.Text = Messages.sText_AboutOk
        Me.okButton.UseVisualStyleBackColor = True
        '
        'AboutBox
        '
        Me.AcceptButton = Me.okButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 125)
        Me.Controls.Add(Me.okButton)
        Me.Controls.Add(Me.labelCompanyName)
        Me.Controls.Add(Me.labelVersion)
        Me.Controls.Add(Me.labelProductName)
        Me.Controls.Add(Me.logoPictureBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = Messages.sName_AboutBox
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.logoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private logoPictureBox As System.Windows.Forms.PictureBox
    Private labelProductName As System.Windows.Forms.Label
    Private labelVersion As System.Windows.Forms.Label
    Private labelCompanyName As System.Windows.Forms.Label
    Private okButton As System.Windows.Forms.Button
End Class
