Imports System.Xml

Namespace M1553

    Public Class Channel
        Inherits Zeus_Hardware.Channel

        Public AllowBusControl As Boolean
        Public AllowRTEmulation As Boolean
        Public ReadOnly BusController As New BusController(Me)

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("AllowBusControl", AllowBusControl)
            X.SetAttribute("AllowRTEmulation", AllowRTEmulation)
            BusController.Sets.WriteXml(X, "BCSet")
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            AllowBusControl = CBool(X.GetAttribute("AllowBusControl"))
            AllowRTEmulation = CBool(X.GetAttribute("AllowRTEmulation"))
            BusController.Sets.Clear()
            BusController.Sets.ReadXml(X, "BCSet", Function(E) BusController.Sets.Add(E.GetAttribute("Name"), 0))
        End Sub

    End Class

End Namespace
