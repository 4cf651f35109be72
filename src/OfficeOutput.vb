' Saves and loads a detected Office suite and its applications as XML through XmlSerializer.
' OfficeOutput is the root and holds one OfficeSuite, whose OfficeApplication entries are written
' as attributes inside an applications array. SaveAs stores a path and calls Save, which writes to
' the stored path. Load builds a new instance whose path stays empty, because the path is never
' serialized.
Imports System.Xml.Serialization

<XmlRoot("officeoutput")> _
Public Class OfficeOutput
    Private _suite As OfficeSuite
    Private _filePath As String = String.Empty

    ''' <summary>
    ''' XmlSerializer needs this public parameterless constructor, as it does for the two classes
    ''' below.
    ''' </summary>
    Public Sub New()

    End Sub

    <XmlIgnore()> _
    Public Property FilePath() As String
        Get
            Return _filePath
        End Get
        Set(ByVal value As String)
            _filePath = value
        End Set
    End Property

    <XmlElement(ElementName:="OfficeSuite")> _
    Public Property Suite() As OfficeSuite
        Get
            Return _suite
        End Get
        Set(ByVal value As OfficeSuite)
            _suite = value
        End Set
    End Property

    Public Shared Function Load(ByVal fileName As String) As OfficeOutput
        Helpers.RequireNotNullOrEmpty(fileName, Messages.Msg_ProvideFilePathToLoad, Messages.Error_LoadFilePathEmpty)

        Dim obj As OfficeOutput

        Dim ObjXmlSerial As New XmlSerializer(GetType(OfficeOutput))
        ' The reader is opened before the Try, so a missing or unreadable file raises the
        ' StreamReader exception unwrapped and without reaching Finally.
        Dim ObjXmlReader As System.IO.TextReader = New System.IO.StreamReader(fileName)

        Try
            obj = DirectCast(ObjXmlSerial.Deserialize(ObjXmlReader), OfficeOutput)

        Catch ex As Exception
            ' Deserialization failures are rethrown as a plain Exception whose message joins the
            ' file name, the original message and the inner exception's text, which is empty when
            ' there is none.
            Throw New Exception(String.Concat(Messages.Error_LoadingFile, fileName, Messages.Error_MakeSureNotCorrupt, ex.Message, Messages.Error_InnerException, ex.InnerException))

        Finally
            ObjXmlReader.Close()
        End Try

        Return obj
    End Function

    Public Sub SaveAs(ByVal fileName As String)
        Helpers.RequireNotNullOrEmpty(fileName, Messages.Msg_ProvideFilePathToSave, Messages.Error_SaveFilePathEmpty)

        ' The path is kept before writing, so later Save calls reuse it even if this one throws.
        _filePath = fileName
        Save()

    End Sub

    ''' <summary>Serialize this object to default path file</summary>
    Public Sub Save()
        Helpers.RequireNotNull(Me, Messages.Msg_ObjectToSaveIsNothing, Messages.Error_ObjectIsNothing)
        Helpers.RequireNotNullOrEmpty(_filePath, Messages.Msg_FilePathCantBeEmpty, Messages.Error_FilePathIsNothing)

        Dim ObjXmlSerial As New XmlSerializer(GetType(OfficeOutput))
        ' An existing file is overwritten, and as in Load, an error while opening it escapes the
        ' catch blocks below.
        Dim ObjXmlWriter As System.IO.TextWriter = New System.IO.StreamWriter(Me._filePath) 'If file not found, will be created.

        Try
            ObjXmlSerial.Serialize(ObjXmlWriter, Me)
            ObjXmlWriter.Close()

        Catch ex As System.AccessViolationException
            Throw New System.AccessViolationException(String.Format(Messages.Error_AccessViolationOnSave, Me._filePath))

        Catch ex As System.UnauthorizedAccessException
            Throw New System.UnauthorizedAccessException(String.Format(Messages.Error_UnauthorizedAccessOnSave, Me._filePath, ex.Message))

        Finally
            ObjXmlWriter.Close()

        End Try

    End Sub
End Class


''' <summary>Storing info about detected Office components.</summary>
Public Class OfficeSuite
    <XmlAttribute("name")> Public Name As String

    <XmlAttribute("servicepack")> Public ServicePack As String

    <XmlAttribute("platform")> Public Platform As String

    <XmlAttribute("versionnumber")> Public VersionNumber As String

    Private _applications As List(Of OfficeApplication)

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Never returns Nothing: the getter creates an empty list on first use and the setter turns
    ''' Nothing into one.
    ''' </summary>
    <XmlArray(ElementName:="applications")> Public Property Applications() As List(Of OfficeApplication)
        Get
            If _applications Is Nothing Then
                _applications = New List(Of OfficeApplication)
            End If
            Return _applications
        End Get
        Set(ByVal value As List(Of OfficeApplication))
            _applications = value
            If _applications Is Nothing Then
                _applications = New List(Of OfficeApplication)
            End If
        End Set
    End Property

End Class

''' <summary>Storing info about detected Office applications.</summary>
Public Class OfficeApplication
    <XmlAttribute("name")> Public Name As String

    <XmlAttribute("versionnumber")> Public VersionNumber As String


    Public Sub New()

    End Sub

    Public Sub New(ByVal name As String, ByVal versionNumber As String)
        Me.Name = name
        Me.VersionNumber = versionNumber
    End Sub

End Class
