Namespace M1553

    ''' <summary>The bus-controller side of a channel: its transmit sets.</summary>
    Public Class BusController

        Public ReadOnly Channel As Channel
        Public ReadOnly Sets As SetCollection

        Friend Sub New(ByVal Channel As Channel)
            Me.Channel = Channel
            Sets = New SetCollection(Me)
        End Sub

    End Class

    ''' <summary>A bus-controller set.</summary>
    Public Class [Set]
        Inherits PackageItem

        Public ReadOnly BusController As BusController
        Public Number As Integer

        Friend Sub New(ByVal Owner As BusController)
            BusController = Owner
        End Sub

    End Class

    Public Class SetCollection
        Inherits ItemCollection(Of [Set])

        Private ReadOnly _Owner As BusController

        Friend Sub New(ByVal Owner As BusController)
            _Owner = Owner
        End Sub

        ''' <summary>Adds a set with that many minor cycles.</summary>
        Public Function Add(ByVal Name As String, ByVal MinorCycles As Integer) As [Set]
            Dim S As New [Set](_Owner) With {.Name = Name, .Number = List.Count + 1}
            List.Add(S)
            Return S
        End Function

    End Class

End Namespace
