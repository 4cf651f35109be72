''' <summary>
''' Holds an uninstall entry's name, version numbers, suffix and raw text, and renders them together
''' as one string through a shared message format.
''' </summary>
Public Class UninstallData
    Public RawData As String
    Public Name As String
    Public Version As String

    Public Major As Integer
    Public Minor As Integer

    Public Revision As Integer

    Public Suffix As String


    ''' <summary>
    ''' Any string field left as Nothing is formatted as empty text rather than raising an error.
    ''' </summary>
    Public Overridable Function ToText() As String
        ' Argument order must match the placeholders in Format_UninstallData.
        Return String.Format(Messages.Format_UninstallData, Name, Version, Major, Minor, Revision, Suffix, RawData)
    End Function

End Class
