' Part of the stand-in for the missing Zeus_Hardware assembly: the simulated ARINC 717 traffic.
' The simulated ARINC 717 traffic (a stand-in for the device's buses): while the device is open,
' each enabled Tx channel whose active set runs at a word rate (not an external clock) sends
' sub-frames 1 to 4 in turn, one word every 1/rate s: word 1 carries the channel's Barker code for
' the sub-frame, every other word the set's transmit item for it (0 when it has none). A sequence
' item whose function is Inc. Count adds 1 to its item after each send. The Rx channel with the same
' number receives every word when it expects the same rate; it is in sync on a sub-frame while that
' sub-frame's word 1 matches its own Barker code, and with sync policy on takes no other word of a
' sub-frame out of sync.

Partial Public Class HW

    ''' <summary>The device time (ms) of the last simulation step.</summary>
    Friend _A717Time As Double
    Private ReadOnly _A717Next As New Dictionary(Of A717.TxChannel, Double)
    Private ReadOnly _A717Slot As New Dictionary(Of A717.TxChannel, Long)

    Private Sub RunA717(ByVal Time As Double)
        _A717Time = Time
        For Each Tx As A717.TxChannel In A717_TxChannels
            Dim S As A717.Set = Tx.ActiveSet
            If Not Tx.Enabled OrElse S Is Nothing OrElse S.WordRate = A717.WORD_RATE.WR_EXTERNAL Then Continue For
            Dim N As Integer = A717.BaseChannel.WordsPerSecond(S.WordRate)
            Dim Rx As A717.RxChannel = If(Tx.Number <= A717_RxChannels.Count, A717_RxChannels(Tx.Number - 1), Nothing)
            If Rx IsNot Nothing AndAlso Rx.WordRate <> S.WordRate Then Rx = Nothing
            Dim Steps As New Dictionary(Of A717.Word, A717.SequenceItem)
            For Each F As A717.SubFrame In S.SubFrames
                For Each Q As A717.SequenceItem In F.SequenceItems
                    If Q.TransmitItem IsNot Nothing Then Steps(Q.TransmitItem.Word) = Q
                Next
            Next
            Dim NextTime As Double = If(_A717Next.ContainsKey(Tx), _A717Next(Tx), Time)
            Dim Slot As Long = If(_A717Slot.ContainsKey(Tx), _A717Slot(Tx), 0)
            If Time - NextTime > 1000 Then NextTime = Time
            Do While NextTime <= Time
                Dim F As Integer = CInt((Slot \ N) Mod 4), I As Integer = CInt(Slot Mod N)
                Dim W As A717.Word = Tx.SubFrames(F).Words(I)
                Dim Q As A717.SequenceItem = Nothing
                Dim Raw As Short = Tx.BarkerCode(F)
                If I > 0 Then
                    Raw = 0
                    If Steps.TryGetValue(W, Q) Then Raw = Q.TransmitItem.Raw
                End If
                W.Carry(Raw, NextTime, A717.SYNC_FOM.IN_SYNC)
                Record(NextTime, BUS_TYPE.A717, Tx, F + 1, I + 1, Hex(Raw And &HFFFS).PadLeft(3, "0"c))
                If Rx IsNot Nothing Then
                    If I = 0 Then Rx.InSync(F) = (Raw = Rx.BarkerCode(F))
                    If Rx.InSync(F) OrElse Not Rx.SyncPolicy OrElse I = 0 Then
                        Rx.SubFrames(F).Words(I).Carry(Raw, NextTime, If(Rx.InSync(F), A717.SYNC_FOM.IN_SYNC, A717.SYNC_FOM.NO_SYNC))
                        Record(NextTime, BUS_TYPE.A717, Rx, F + 1, I + 1, Hex(Raw And &HFFFS).PadLeft(3, "0"c))
                    End If
                End If
                If Q IsNot Nothing AndAlso Q.FunctionRef = 1 Then Q.TransmitItem.SetValue(Raw + 1S And &HFFFS)
                If ActiveDevice IsNot Nothing Then ActiveDevice._MessageCount += 1
                NextTime += 1000 / N
                Slot += 1
            Loop
            _A717Next(Tx) = NextTime
            _A717Slot(Tx) = Slot
        Next
    End Sub

End Class
