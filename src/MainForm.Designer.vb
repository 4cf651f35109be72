Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.lblLabelTitle = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.richTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.menuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menuItemFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItemExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItemHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItemReadme = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItemClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuItemAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.pictureBox4 = New System.Windows.Forms.PictureBox()
        Me.pictureBox3 = New System.Windows.Forms.PictureBox()
        Me.pictureBox2 = New System.Windows.Forms.PictureBox()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.saveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.menuStrip1.SuspendLayout()
        CType(Me.pictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLabelTitle
        '
        Me.lblLabelTitle.AutoSize = True
        Me.lblLabelTitle.Font = New System.Drawing.Font(Messages.sMain_FontName, 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabelTitle.Location = New System.Drawing.Point(82, 27)
        Me.lblLabelTitle.Name = Messages.sName_LabelTitle
        Me.lblLabelTitle.Size = New System.Drawing.Size(24, 25)
        Me.lblLabelTitle.TabIndex = 1
        Me.lblLabelTitle.Text = Messages.sText_LabelTitle
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(84, 78)
        Me.label1.Name = Messages.sName_Label1
        Me.label1.Size = New System.Drawing.Size(16, 13)
        Me.label1.TabIndex = 2
        Me.label1.Text = Messages.sText_Label1
        '
        'richTextBox1
        '
        Me.richTextBox1.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.richTextBox1.Location = New System.Drawing.Point(12, 121)
        Me.richTextBox1.Name = Messages.sName_RichTextBox
        Me.richTextBox1.ReadOnly = True
        Me.richTextBox1.Size = New System.Drawing.Size(878, 326)
        Me.richTextBox1.TabIndex = 6
        Me.richTextBox1.Text = ""
        '
        'menuStrip1
        '
        Me.menuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuItemFile, Me.menuItemHelp})
        Me.menuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip1.Name = Messages.sName_MenuStrip
        Me.menuStrip1.Size = New System.Drawing.Size(902, 24)
        Me.menuStrip1.TabIndex = 7
        Me.menuStrip1.Text = Messages.sText_MenuStrip
        '
        'menuItemFile
        '
        Me.menuItemFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuItemExit})
        Me.menuItemFile.Name = Messages.sName_MenuFile
        Me.menuItemFile.Size = New System.Drawing.Size(65, 20)
        Me.menuItemFile.Text = Messages.sText_MenuFile
        '
        'menuItemExit
        '
        Me.menuItemExit.Name = Messages.sName_MenuExit
        Me.menuItemExit.Size = New System.Drawing.Size(92, 22)
        Me.menuItemExit.Text = Messages.sText_MenuExit
        AddHandler Me.menuItemExit.Click, AddressOf Me.MenuItemClick
        '
        'menuItemHelp
        '
        Me.menuItemHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuItemReadme, Me.menuItemClear, Me.toolStripSeparator1, Me.menuItemAbout})
        Me.menuItemHelp.Name = Messages.sName_MenuHelp
        Me.menuItemHelp.Size = New System.Drawing.Size(44, 20)
        Me.menuItemHelp.Text = Messages.sText_MenuHelp
        '
        'menuItemReadme
        '
        Me.menuItemReadme.Name = Messages.sName_MenuReadme
        Me.menuItemReadme.Size = New System.Drawing.Size(187, 22)
        Me.menuItemReadme.Text = Messages.sText_MenuReadme
        AddHandler Me.menuItemReadme.Click, AddressOf Me.MenuItemClick
        '
        'menuItemClear
        '
        Me.menuItemClear.Name = Messages.sName_MenuClear
        Me.menuItemClear.Size = New System.Drawing.Size(187, 22)
        Me.menuItemClear.Text = Messages.sText_MenuClear
        AddHandler Me.menuItemClear.Click, AddressOf Me.MenuItemClick
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = Messages.sName_Separator
        Me.toolStripSeparator1.Size = New System.Drawing.Size(184, 6)
        '
        'menuItemAbout
        '
        Me.menuItemAbout.Name = Messages.sName_MenuAbout
        Me.menuItemAbout.Size = New System.Drawing.Size(187, 22)
        Me.menuItemAbout.Text = Messages.sText_MenuAbout
        AddHandler Me.menuItemAbout.Click, AddressOf Me.MenuItemClick
        '
        'pictureBox4
        '
        Me.pictureBox4.Image = Global.TelraRen.OfficeDetector.Properties.Resources.Office2013
        Me.pictureBox4.Location = New System.Drawing.Point(12, 27)
        Me.pictureBox4.Name = Messages.sName_Picture2013
        Me.pictureBox4.Size = New System.Drawing.Size(61, 64)
        Me.pictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictureBox4.TabIndex = 11
        Me.pictureBox4.TabStop = False
        '
        'pictureBox3
        '
        Me.pictureBox3.Image = Global.TelraRen.OfficeDetector.Properties.Resources.Office2010
        Me.pictureBox3.Location = New System.Drawing.Point(12, 27)
        Me.pictureBox3.Name = Messages.sName_Picture2010
        Me.pictureBox3.Size = New System.Drawing.Size(62, 64)
        Me.pictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictureBox3.TabIndex = 10
        Me.pictureBox3.TabStop = False
        '
        'pictureBox2
        '
        Me.pictureBox2.Image = Global.TelraRen.OfficeDetector.Properties.Resources.Office2007
        Me.pictureBox2.Location = New System.Drawing.Point(12, 27)
        Me.pictureBox2.Name = Messages.sName_Picture2007
        Me.pictureBox2.Size = New System.Drawing.Size(64, 63)
        Me.pictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictureBox2.TabIndex = 9
        Me.pictureBox2.TabStop = False
        '
        'pictureBox1
        '
        Me.pictureBox1.ErrorImage = Nothing
        Me.pictureBox1.Image = Global.TelraRen.OfficeDetector.Properties.Resources.Office2003
        Me.pictureBox1.Location = New System.Drawing.Point(12, 27)
        Me.pictureBox1.Name = Messages.sName_Picture2003
        Me.pictureBox1.Size = New System.Drawing.Size(60, 64)
        Me.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictureBox1.TabIndex = 8
        Me.pictureBox1.TabStop = False
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(9, 105)
        Me.label2.Name = Messages.sName_Label2
        Me.label2.Size = New System.Drawing.Size(90, 13)
        Me.label2.TabIndex = 12
        Me.label2.Text = Messages.sText_Label2
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(815, 95)
        Me.btnSave.Name = Messages.sName_ButtonSave
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 13
        Me.btnSave.Text = Messages.sText_ButtonSave
        Me.btnSave.UseVisualStyleBackColor = True
        AddHandler Me.btnSave.Click, AddressOf Me.SaveClick
        '
        'saveFileDialog1
        '
        Me.saveFileDialog1.DefaultExt = Messages.sSave_DefaultExt
        Me.saveFileDialog1.Filter = Messages.sSave_Filter
        Me.saveFileDialog1.Title = Messages.sSave_Title
        AddHandler Me.saveFileDialog1.FileOk, AddressOf Me.CatchFileOk
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 459)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.pictureBox4)
        Me.Controls.Add(Me.pictureBox3)
        Me.Controls.Add(Me.pictureBox2)
        Me.Controls.Add(Me.pictureBox1)
        Me.Controls.Add(Me.richTextBox1)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.lblLabelTitle)
        Me.Controls.Add(Me.menuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject(Messages.sMain_IconKey), System.Drawing.Icon)
        Me.MainMenuStrip = Me.menuStrip1
        Me.MaximizeBox = False
        Me.Name = Messages.sName_MainForm
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Messages.sText_MainForm
        AddHandler Me.Load, AddressOf Me.MainForm_Load
        Me.menuStrip1.ResumeLayout(False)
        Me.menuStrip1.PerformLayout()
        CType(Me.pictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private lblLabelTitle As System.Windows.Forms.Label
    Private label1 As System.Windows.Forms.Label
    Private richTextBox1 As System.Windows.Forms.RichTextBox
    Private menuStrip1 As System.Windows.Forms.MenuStrip
    Private menuItemFile As System.Windows.Forms.ToolStripMenuItem
    Private menuItemExit As System.Windows.Forms.ToolStripMenuItem
    Private menuItemHelp As System.Windows.Forms.ToolStripMenuItem
    Private menuItemAbout As System.Windows.Forms.ToolStripMenuItem
    Private menuItemReadme As System.Windows.Forms.ToolStripMenuItem
    Private menuItemClear As System.Windows.Forms.ToolStripMenuItem
    Private toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private pictureBox1 As System.Windows.Forms.PictureBox
    Private pictureBox2 As System.Windows.Forms.PictureBox
    Private pictureBox3 As System.Windows.Forms.PictureBox
    Private pictureBox4 As System.Windows.Forms.PictureBox
    Private label2 As System.Windows.Forms.Label
    Private btnSave As System.Windows.Forms.Button
    Private saveFileDialog1 As System.Windows.Forms.SaveFileDialog

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing
End Class
