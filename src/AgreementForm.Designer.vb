Partial Public Class AgreementForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AgreementForm))
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.rtbText = New System.Windows.Forms.RichTextBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font(Messages.sFontName, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(9, 9)
        Me.lblTitle.Name = Messages.sName_Label
        Me.lblTitle.Size = New System.Drawing.Size(649, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = Messages.sTitle
        '
        'rtbText
        '
        Me.rtbText.Location = New System.Drawing.Point(12, 32)
        Me.rtbText.Name = Messages.sName_Disclaimer
        Me.rtbText.Size = New System.Drawing.Size(654, 360)
        Me.rtbText.TabIndex = 1
        Me.rtbText.Text = Messages.sDisclaimerText(resources.GetString("richTextBox1.Text"))
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(510, 398)
        Me.btnOk.Name = Messages.sName_Button_Ok
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = Messages.sAccept_Text
        Me.btnOk.UseVisualStyleBackColor = True
        AddHandler Me.btnOk.Click, AddressOf Me.btnOk_Click
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(591, 398)
        Me.btnCancel.Name = Messages.sName_Button_Cancel
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = Messages.sCancel_Text
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'AgreementForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(678, 433)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.rtbText)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = Messages.sName_Form
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Messages.sDisclaimer_FormTitle
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private lblTitle As System.Windows.Forms.Label
    Private rtbText As System.Windows.Forms.RichTextBox
    Private btnOk As System.Windows.Forms.Button
    Private btnCancel As System.Windows.Forms.Button
End Class
