' Part of the stand-in for the missing Zeus_Hardware assembly: the simulated MIL-STD-1553 traffic.
' The simulated MIL-STD-1553 traffic (a stand-in for the device's buses, with no real RT on them):
' while the device is open, the active bus-controller set of each channel that may control the
' bus runs its minor cycles, one every MinorCyclePeriod ms, each message after the one before it by
' its time on the bus and the intermessage gap. The BC sends the command words and its own data
' words; an RT that is emulated on that bus answers with its status word and, when it transmits,
' the data words of its active emulator set, each with the parity set there. An RT that is not
' emulated is not present: it answers nothing, and its status shows as missing.

Imports Zeus_Hardware.M1553

Partial Public Class HW

    ''' <summary>The device time (ms) of the last simulation step.</summary>
    Friend _M1553Time As Double
    Private ReadOnly _M1553Next As New Dictionary(Of M1553.Channel, Double)
    Private ReadOnly _M1553Cycle As New Dictionary(Of M1553.Channel, Integer)

    Private Sub RunM1553(ByVal Time As Double)
        _M1553Time = Time
        For Each C As M1553.Channel In M1553_Channels
            Dim S As BusController.Set = C.BusController.ActiveSet
            If Not C.AllowBusControl OrElse S Is Nothing OrElse S.MinorCycles.Count = 0 OrElse S.MinorCyclePeriod <= 0 Then Continue For
            Dim NextTime As Double = If(_M1553Next.ContainsKey(C), _M1553Next(C), Time)
            Dim Cycle As Integer = If(_M1553Cycle.ContainsKey(C), _M1553Cycle(C), 0)
            If Time - NextTime > 1000 Then NextTime = Time
            Do While NextTime <= Time
                Dim At As Double = NextTime
                For Each Step1 As BusController.SequenceItem In S.MinorCycles(Cycle Mod S.MinorCycles.Count).SequenceItems
                    If Step1.TransmitItem Is Nothing Then Continue For
                    Transfer(Step1.TransmitItem, Step1.Bus, At)
                    Record(At, If(Step1.TransmitItem.Source, Step1.TransmitItem.Destination), Step1.Bus)
                    If Step1.TransmitItem.Source IsNot Nothing Then Record(At, Step1.TransmitItem.Destination, Step1.Bus)
                    If ActiveDevice IsNot Nothing Then ActiveDevice._MessageCount += 1
                    At += (Step1.TransmitItem.Duration + S.IntermessageGap) / 1000
                Next
                Cycle = (Cycle + 1) Mod S.MinorCycles.Count
                NextTime += S.MinorCyclePeriod
            Loop
            _M1553Next(C) = NextTime
            _M1553Cycle(C) = Cycle
        Next
    End Sub

    ''' <summary>Carries one message on the bus at device time At.</summary>
    Private Shared Sub Transfer(ByVal T As BusController.TransmitItem, ByVal Bus As BUS_HALF, ByVal At As Double)
        Dim Sent As List(Of DataWord) = T.DataWords.ConvertAll(Function(W) New DataWord(W.Raw, W.Parity))
        Dim MCSA As Integer = T.Set.Channel.ModeCodeSubAddress
        If TypeOf If(T.Source, T.Destination) Is ModeMessage Then
            Dim M As ModeMessage = If(T.Source, T.Destination)
            M.CommandWord = DataWord.Command(M.RT.Number, M.Transmit, MCSA, M.Key)
            M.StatusWord = If(M.RT.Answers(Bus) AndAlso M.RT.Number <> 31, M.RT.StatusWord, Nothing)
            If M.Transmit Then Sent = If(M.StatusWord Is Nothing, New List(Of DataWord), EmulatedWords(M.RT, 0, M.DataWords.WordNames.Length, If(M.Key = 19, 1, 0)))
            M.Carry(Sent, At, Bus)
        ElseIf T.Source Is Nothing Then
            Dim Rx As RxMessage = T.Destination
            Rx.CommandWord = DataWord.Command(Rx.RT.Number, False, Rx.SubAddress, T.WordCount)
            Rx.StatusWord = If(Rx.RT.Answers(Bus) AndAlso Rx.RT.Number <> 31, Rx.RT.StatusWord, Nothing)
            Rx.Carry(Sent, At, Bus)
        Else
            Dim Tx As TxMessage = T.Source, Rx As RxMessage = T.Destination
            Tx.TxCommandWord = DataWord.Command(Tx.RT.Number, True, Tx.SubAddress, T.WordCount)
            Tx.RxCommandWord = If(Rx Is Nothing, Nothing, DataWord.Command(Rx.RT.Number, False, Rx.SubAddress, T.WordCount))
            Dim Answered As Boolean = Tx.RT.Answers(Bus)
            Tx.TxStatusWord = If(Answered, Tx.RT.StatusWord, Nothing)
            Sent = If(Answered, EmulatedWords(Tx.RT, Tx.SubAddress, T.WordCount, 0), New List(Of DataWord))
            Tx.RxStatusWord = If(Rx IsNot Nothing AndAlso Answered AndAlso Rx.RT.Answers(Bus) AndAlso Rx.RT.Number <> 31, Rx.RT.StatusWord, Nothing)
            Tx.RxStatusResponse = If(Rx Is Nothing, STATUS_RESPONSE.NA, If(Tx.RxStatusWord Is Nothing, STATUS_RESPONSE.MISSING, STATUS_RESPONSE.VALID))
            Tx.Carry(Sent, At, Bus)
            If Rx IsNot Nothing Then
                Rx.CommandWord = Tx.RxCommandWord : Rx.StatusWord = Tx.RxStatusWord
                Rx.Carry(Sent, At, Bus)
            End If
        End If
    End Sub

    ''' <summary>Count words of the RT's active emulator set for that message from word First
    ''' (zero words when it has no active set).</summary>
    Private Shared Function EmulatedWords(ByVal RT As M1553.RT, ByVal Number As Integer, ByVal Count As Integer, ByVal First As Integer) As List(Of DataWord)
        Dim Words As New List(Of DataWord)
        For I As Integer = First To First + Count - 1
            Dim W As RTEmulator.DataWord = If(RT.ActiveSet Is Nothing, Nothing, RT.ActiveSet.Messages(Number).DataWords(I))
            Words.Add(If(W Is Nothing, New DataWord(0, PARITY.GOOD), New DataWord(W.Raw, W.Parity)))
        Next
        Return Words
    End Function

End Class
