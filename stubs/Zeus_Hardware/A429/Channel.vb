Imports System.Xml

Namespace A429

    Public MustInherit Class BaseChannel
        Inherits Zeus_Hardware.Channel
    End Class

    Public Class RxChannel
        Inherits BaseChannel
    End Class

    Public Class TxChannel
        Inherits BaseChannel

        Public ReadOnly Sets As New SetCollection(Me)

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            Sets.WriteXml(X, "Set")
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Sets.Clear()
            Sets.ReadXml(X, "Set", Function(E) Sets.Add(E.GetAttribute("Name"), 0))
        End Sub

    End Class

End Namespace
