' Part of the stand-in for the missing Zeus_Hardware assembly: package items, collections, channels.
Imports System.Xml

''' <summary>Anything the package file keeps: it has a name and notes, and writes and reads its
''' own element. Kinds add their fields by overriding WriteXml and ReadXml.</summary>
Public MustInherit Class PackageItem

    Public Name As String = ""
    Public Comment As String = ""

    Friend Overridable Sub WriteXml(ByVal X As XmlElement)
        X.SetAttribute("Name", Name)
        If Comment <> "" Then X.SetAttribute("Comment", Comment)
    End Sub

    Friend Overridable Sub ReadXml(ByVal X As XmlElement)
        Name = X.GetAttribute("Name")
        Comment = X.GetAttribute("Comment")
    End Sub

    Public Overrides Function ToString() As String
        Return Name
    End Function

End Class

''' <summary>A list of package items, in order; the default indexer counts from 0.</summary>
Public Class ItemCollection(Of T As PackageItem)
    Implements IEnumerable(Of T)

    Friend ReadOnly List As New List(Of T)

    Default Public ReadOnly Property Item(ByVal Index As Integer) As T
        Get
            Return List(Index)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return List.Count
        End Get
    End Property

    Public Sub Clear()
        List.Clear()
    End Sub

    Public Function IndexOf(ByVal Item As T) As Integer
        Return List.IndexOf(Item)
    End Function

    Public Function Contains(ByVal Item As T) As Boolean
        Return List.Contains(Item)
    End Function

    Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
        Return List.GetEnumerator()
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return List.GetEnumerator()
    End Function

    ''' <summary>Writes each item as a child element named Tag.</summary>
    Friend Sub WriteXml(ByVal Parent As XmlElement, ByVal Tag As String)
        For Each I As T In List
            Dim X As XmlElement = Parent.OwnerDocument.CreateElement(Tag)
            Parent.AppendChild(X)
            I.WriteXml(X)
        Next
    End Sub

    ''' <summary>Reads each child element named Tag: Make adds the item the element describes.</summary>
    Friend Sub ReadXml(ByVal Parent As XmlElement, ByVal Tag As String, ByVal Make As Func(Of XmlElement, T))
        If Parent Is Nothing Then Exit Sub
        For Each X As XmlElement In Parent.SelectNodes(Tag)
            Make(X).ReadXml(X)
        Next
    End Sub

End Class

''' <summary>The channels of one kind in the package, numbered from 1 in order of adding.</summary>
Public Class ChannelCollection(Of T As {Channel, New})
    Inherits ItemCollection(Of T)

    Private ReadOnly _HW As HW
    Private ReadOnly _Kind As String

    Friend Sub New(ByVal Owner As HW, ByVal Kind As String)
        _HW = Owner
        _Kind = Kind
    End Sub

    ''' <summary>Adds a channel; an empty Name gives "Kind n". Placeholder marks a channel made only
    ''' to stand for one found in a log file.</summary>
    Public Function Add(ByVal Name As String, ByVal Placeholder As Boolean) As T
        Dim C As New T
        C.HW = _HW
        C.Number = List.Count + 1
        C.Name = If(Name = "", _Kind & " " & C.Number, Name)
        SyncLock _HW
            List.Add(C)
            C.Initialise()
        End SyncLock
        Return C
    End Function

End Class

''' <summary>What every channel has: its HW and its number among the channels of its kind.</summary>
Public MustInherit Class Channel
    Inherits PackageItem

    Public HW As HW
    Public Number As Integer

    ''' <summary>Runs once the channel has its HW and number.</summary>
    Friend Overridable Sub Initialise()
    End Sub

End Class
