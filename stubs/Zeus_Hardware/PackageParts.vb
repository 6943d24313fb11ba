' Part of the stand-in for the missing Zeus_Hardware assembly: the package's functions and page groups.
Imports System.Xml

''' <summary>The package's own parts beside the channels: its functions and display page groups.</summary>
Partial Public Class Package

    Public ReadOnly Functions As New DEVICE.FunctionCollection
    Private ReadOnly _PageGroups As New Display.PageGroupCollection(Me)

    Public ReadOnly Property PageGroups() As Display.PageGroupCollection
        Get
            Return _PageGroups
        End Get
    End Property

    Private Sub ClearParts()
        Functions.Clear()
        PageGroups.Clear()
    End Sub

    Private Sub WriteParts(ByVal X As XmlElement)
        Functions.WriteXml(X, "Function")
        PageGroups.WriteXml(X, "PageGroup")
    End Sub

    Private Sub ReadParts(ByVal X As XmlElement)
        Functions.ReadXml(X, "Function", Function(E) Functions.Add(E.GetAttribute("Name"), CInt(E.GetAttribute("Index")), False))
        PageGroups.ReadXml(X, "PageGroup", Function(E) PageGroups.Add(E.GetAttribute("Name")))
        PageGroups.Resolve()
    End Sub

End Class
