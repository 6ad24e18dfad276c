' Holds the user's preferences as one shared instance and persists it to a single file, as either
' XML or binary serialization. Callers read and write through Instance, which builds a default
' object on first use. The Load methods replace that instance with a deserialized one, and the
' Save methods write whatever Instance holds. Both formats use the same path, so a file must be
' read by the loader matching the format it was saved in. Binary loading admits only the types the
' nested binder allows.
Option Strict On
Option Explicit On 

Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

<Serializable()> _
Public Class Settings

    ''' <summary>
    ''' Each array starts with one element, so a fresh instance has a single empty folder entry and
    ''' a single "10:00" change time rather than Nothing.
    ''' </summary>
    Public Sub New()

        Me.FolderPath = New String(0) {}
        Me.FolderPath(0) = ""

        Me.ChangeTime = New String(0) {}
        Me.ChangeTime(0) = "10:00"

    End Sub

    Public Property UserID() As String = ""
    Public Property UserKey() As String = ""
    Public Property ExpandedID() As String = ""
    Public Property ExpandedKey() As String = ""
    Public Property ExpandedFlag() As Boolean = False
    Public Property SharewareFlag() As Boolean = False
    Public Property SoftwareID() As Integer = 26
    Public Property URL() As String = "http://www.sample-vendor.example/"
    Public Property TrialTime() As Integer = 30

    Public Property ShowMonitor() As Boolean = False
    Public Property MonitorLocationIndex() As Integer = 0
    Public Property StartupFlag() As Boolean = False

    Public Property JPGFile() As Boolean = True
    Public Property BMPFile() As Boolean = True
    Public Property GIFFile() As Boolean = True
    Public Property PNGFile() As Boolean = True
    Public Property ICOFile() As Boolean = True
    Public Property DeleteWallpaper() As Boolean = True

    Public Property FolderPath() As String()
    Public Property CheckSubFolder() As Boolean = False
    Public Property AutoChangeIndex() As Integer = 0
    Public Property ChangeInterval() As Integer = 30
    Public Property ChangeTime() As String()

    Public Property ViewPatternIndex() As Integer = 2
    Public Property WidePatternIndex() As Integer = 0
    Public Property OrderIndex() As Integer = 0
    <XmlIgnore()> _
    Public Property BackgroundColor() As Color = Color.Black
    ''' <summary>
    ''' BackgroundColor in the XML form, by its name, since Color has no settable members.
    ''' </summary>
    <XmlElement("BackgroundColor")> _
    Public Property BackgroundColorName() As String
        Get
            Return BackgroundColor.Name
        End Get
        Set(ByVal value As String)
            BackgroundColor = Color.FromName(value)
        End Set
    End Property

    Public Property CurrentFile() As String = ""

    ''' <summary>
    ''' Backing field for Instance; being Shared, it is never part of a saved file.
    ''' </summary>
    <NonSerialized()> Private Shared _instance As Settings
    <XmlIgnore()> _
    Public Shared Property Instance() As Settings
        Get
            ' The first read creates a default instance, which stays in use until a Load method or
            ' the setter replaces it.
            If _instance Is Nothing Then
                _instance = New Settings
            End If
            Return _instance
        End Get

        Set(ByVal value As Settings)
            _instance = value
        End Set
    End Property

    ''' <summary>
    ''' Instance is replaced before saving, so the file ends up holding defaults in binary form;
    ''' File.Delete does not throw when the file is already absent.
    ''' </summary>
    Public Shared Sub RenewSettings()

        IO.File.Delete(GetSettingPath)
        Instance = New Settings()

        SaveToBinaryFile()

    End Sub

    Public Shared Sub LoadFromXmlFile()

        Dim strFilePath As String = GetSettingPath()
        ' FileMode.Open throws when the file is missing, so callers must handle a first run; the
        ' Finally closes the stream even when deserialization fails, leaving Instance unchanged.
        Dim fs As New IO.FileStream(strFilePath, IO.FileMode.Open, IO.FileAccess.Read)

        Dim xs As XmlSerializer = New XmlSerializer(GetType(Settings))
        Dim obj As Object
        Try
            obj = xs.Deserialize(fs)
        Finally
            fs.Close()
        End Try

        Instance = DirectCast(obj, Settings)

    End Sub

    Public Shared Sub SaveToXmlFile()

        Dim strFilePath As String = GetSettingPath()
        ' FileMode.Create truncates any existing file, so a shorter output leaves no old bytes
        ' behind.
        Dim fs As New IO.FileStream(strFilePath, IO.FileMode.Create, IO.FileAccess.Write)

        'シリアル化し、このファイルに保存する
        Dim xs As XmlSerializer = New XmlSerializer(GetType(Settings))
        xs.Serialize(fs, Instance)

        fs.Close()

    End Sub

    Public Shared Sub LoadFromBinaryFile()

        Dim strFilePath As String = GetSettingPath()
        Dim fs As New IO.FileStream(strFilePath, IO.FileMode.Open, IO.FileAccess.Read)

        'シリアル化されたインスタンスを読み込む
        Dim bf As New BinaryFormatter()
        ' Without this binder the formatter would resolve any type named in the stream.
        bf.Binder = New SettingsBinder()
        Dim obj As Object
        Try
            obj = bf.Deserialize(fs)
        Finally
            fs.Close()
        End Try

        Instance = DirectCast(obj, Settings)

    End Sub

    Public Shared Sub SaveToBinaryFile()

        Dim strFilePath As String = GetSettingPath()
        Dim fs As New IO.FileStream(strFilePath, IO.FileMode.Create, IO.FileAccess.Write)

        'シリアル化し、このファイルに保存する
        Dim bf As New BinaryFormatter()
        bf.Serialize(fs, Instance)

        fs.Close()

    End Sub

    Public Shared Function GetSettingPath() As String
        ' The file name is the product name plus ".config"; for a product named Foo it is
        ' Foo.config under strDataPath.
        Return IO.Path.Combine(strDataPath, Application.ProductName & ".config")
    End Function

    '設定ファイルに含まれる型だけを読み込みを許可する
    Private Class SettingsBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' Types are matched by full name only, and assemblyName is ignored; any other type raises
        ''' SerializationException carrying its name, which aborts LoadFromBinaryFile.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = GetType(Settings).FullName Then Return GetType(Settings)
            If typeName = GetType(Color).FullName Then Return GetType(Color)
            If typeName = GetType(String()).FullName Then Return GetType(String())
            Throw New System.Runtime.Serialization.SerializationException(typeName)
        End Function
    End Class

End Class
