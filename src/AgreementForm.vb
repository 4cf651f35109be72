' Clicking OK writes "1" to the current user's acceptance value, which MainForm checks at load.
Imports Microsoft.Win32

Partial Public Class AgreementForm

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs)
        Helpers.WriteRegistryString(Registry.CurrentUser, Messages.Accept_Registry_Key, Messages.Accept_Registry_Value, "1")
    End Sub

End Class
