' Part of the stand-in for the missing Zeus_Hardware assembly: the simulated ARINC 429 traffic.
' The simulated ARINC 429 traffic (a stand-in for the device's buses): while the device is open,
' each enabled Tx channel sends its active set, one minor cycle every MinorCyclePeriod ms, each
' word after the one before it by 32 bits plus the interword gap at the channel's bit rate. Every
' word is carried by its Tx label and received by the same label of the Rx channel with the same
' number.

Partial Public Class HW

    ''' <summary>The device time (ms) of the last simulation step.</summary>
    Friend _A429Time As Double
    Private ReadOnly _A429Next As New Dictionary(Of A429.TxChannel, Double)
    Private ReadOnly _A429Cycle As New Dictionary(Of A429.TxChannel, Integer)

    Private Sub RunA429(ByVal Time As Double)
        _A429Time = Time
        For Each Tx As A429.TxChannel In A429_TxChannels
            Dim S As A429.Set = Tx.ActiveSet
            If Not Tx.Enabled OrElse S Is Nothing OrElse S.MinorCycles.Count = 0 OrElse S.MinorCyclePeriod <= 0 Then Continue For
            Dim Rx As A429.RxChannel = If(Tx.Number <= A429_RxChannels.Count, A429_RxChannels(Tx.Number - 1), Nothing)
            Dim NextTime As Double = If(_A429Next.ContainsKey(Tx), _A429Next(Tx), Time)
            Dim Cycle As Integer = If(_A429Cycle.ContainsKey(Tx), _A429Cycle(Tx), 0)
            If Time - NextTime > 1000 Then NextTime = Time
            Do While NextTime <= Time
                Dim At As Double = NextTime
                For Each Step1 As A429.SequenceItem In S.MinorCycles(Cycle Mod S.MinorCycles.Count).SequenceItems
                    Dim T As A429.TransmitItem = Step1.TransmitItem
                    If T Is Nothing Then Continue For
                    T.Label.Carry(T.Raw, At, Tx.BusSpeed)
                    If Rx IsNot Nothing Then Rx.Labels(T.Label.Number).Carry(T.Raw, At, Tx.BusSpeed)
                    Record(At, BUS_TYPE.A429, Tx, T.Label.Octal, Hex(T.Raw).PadLeft(8, "0"c))
                    If Rx IsNot Nothing Then Record(At, BUS_TYPE.A429, Rx, T.Label.Octal, Hex(T.Raw).PadLeft(8, "0"c))
                    If ActiveDevice IsNot Nothing Then ActiveDevice._MessageCount += 1
                    At += (32 + S.InterwordGap) / Tx.BitRate
                Next
                Cycle = (Cycle + 1) Mod S.MinorCycles.Count
                NextTime += S.MinorCyclePeriod
            Loop
            _A429Next(Tx) = NextTime
            _A429Cycle(Tx) = Cycle
        Next
    End Sub

End Class
