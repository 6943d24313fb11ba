' Part of the stand-in for the missing Zeus_Hardware assembly: the package and its package file.
Imports System.Xml

''' <summary>The package: the user's definition of channels, sets, pages and functions, kept in a
''' package file (.zpa): XML holding the header fields below and each object's own element.</summary>
Partial Public Class Package

    Private ReadOnly _HW As HW

    Friend Sub New(ByVal Owner As HW)
        _HW = Owner
    End Sub

    ''' <summary>The package name; empty until a package is loaded or made.</summary>
    Public Name As String = ""
    Public Author As String = ""
    Public Company As String = ""
    Public Project As String = ""
    Public Description As String = ""
    Public Created As Date
    ''' <summary>Nothing until the package is saved over an earlier save.</summary>
    Public Modified As Date
    Public DefaultDeviceType As String = ""
    Public FileName As String = ""

    ''' <summary>The hardware side whose channels this package defines.</summary>
    Public ReadOnly Property HW() As HW
        Get
            Return _HW
        End Get
    End Property

    ''' <summary>Starts a new, empty package with that name.</summary>
    Public Sub [New](ByVal Name As String)
        _HW.ClearChannels()
        ClearParts()
        Me.Name = Name
        Author = "" : Company = "" : Project = "" : Description = "" : DefaultDeviceType = "" : FileName = ""
        Created = Now
        Modified = Nothing
    End Sub

    ''' <summary>Loads a package file; 0 on success, 1 when it cannot be read. ReadOnly is kept
    ''' for the callers.</summary>
    Public Function Open(ByVal FileName As String, ByVal [ReadOnly] As Boolean) As Integer
        Dim Doc As New XmlDocument
        Try
            Doc.Load(FileName)
        Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is XmlException OrElse TypeOf ex Is UnauthorizedAccessException
            Return 1
        End Try
        Dim X As XmlElement = Doc.DocumentElement
        If X Is Nothing OrElse X.Name <> "Package" Then Return 1
        [New](X.GetAttribute("Name"))
        Author = X.GetAttribute("Author")
        Company = X.GetAttribute("Company")
        Project = X.GetAttribute("Project")
        Description = X.GetAttribute("Description")
        DefaultDeviceType = X.GetAttribute("DefaultDeviceType")
        Created = XmlConvert.ToDateTime(X.GetAttribute("Created"), XmlDateTimeSerializationMode.RoundtripKind)
        If X.HasAttribute("Modified") Then Modified = XmlConvert.ToDateTime(X.GetAttribute("Modified"), XmlDateTimeSerializationMode.RoundtripKind)
        _HW.ReadXml(X.Item("HW"))
        ReadParts(X)
        Me.FileName = FileName
        Return 0
    End Function

    ''' <summary>Writes the package to FileName; a save over an earlier one sets Modified.</summary>
    Public Sub Save()
        If IO.File.Exists(FileName) Then Modified = Now
        Dim Doc As New XmlDocument
        Dim X As XmlElement = Doc.CreateElement("Package")
        Doc.AppendChild(X)
        X.SetAttribute("Name", Name)
        X.SetAttribute("Author", Author)
        X.SetAttribute("Company", Company)
        X.SetAttribute("Project", Project)
        X.SetAttribute("Description", Description)
        X.SetAttribute("DefaultDeviceType", DefaultDeviceType)
        X.SetAttribute("Created", XmlConvert.ToString(Created, XmlDateTimeSerializationMode.RoundtripKind))
        If Modified <> Nothing Then X.SetAttribute("Modified", XmlConvert.ToString(Modified, XmlDateTimeSerializationMode.RoundtripKind))
        Dim H As XmlElement = Doc.CreateElement("HW")
        X.AppendChild(H)
        _HW.WriteXml(H)
        WriteParts(X)
        Doc.Save(FileName)
    End Sub

    Public Sub Save(ByVal FileName As String)
        Me.FileName = FileName
        Save()
    End Sub

    ' The package's own parts beside the channels (functions, page groups) clear, write and read
    ' themselves in their own files.
    Partial Private Sub ClearParts()
    End Sub
    Partial Private Sub WriteParts(ByVal X As XmlElement)
    End Sub
    Partial Private Sub ReadParts(ByVal X As XmlElement)
    End Sub

End Class
