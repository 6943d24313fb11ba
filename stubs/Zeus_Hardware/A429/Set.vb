Namespace A429

    ''' <summary>A transmit set of a Tx channel.</summary>
    Public Class [Set]
        Inherits PackageItem

        Public ReadOnly Channel As TxChannel
        Public Number As Integer

        Friend Sub New(ByVal Channel As TxChannel)
            Me.Channel = Channel
        End Sub

    End Class

    Public Class SetCollection
        Inherits ItemCollection(Of [Set])

        Private ReadOnly _Channel As TxChannel

        Friend Sub New(ByVal Channel As TxChannel)
            _Channel = Channel
        End Sub

        ''' <summary>Adds a set with that many minor cycles.</summary>
        Public Function Add(ByVal Name As String, ByVal MinorCycles As Integer) As [Set]
            Dim S As New [Set](_Channel) With {.Name = Name, .Number = List.Count + 1}
            List.Add(S)
            Return S
        End Function

    End Class

End Namespace
