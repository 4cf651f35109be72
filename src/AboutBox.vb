''' <summary>
''' Shows the program's name, version and maker, as the assembly states them.
''' </summary>
Partial Public Class AboutBox

    Public Sub New()
        InitializeComponent()
        Me.Text = String.Format(Messages.sText_AboutBox, My.Application.Info.Title)
        labelProductName.Text = My.Application.Info.ProductName
        labelVersion.Text = String.Format(Messages.sText_AboutVersion, My.Application.Info.Version)
        labelCompanyName.Text = My.Application.Info.CompanyName
    End Sub

End Class
