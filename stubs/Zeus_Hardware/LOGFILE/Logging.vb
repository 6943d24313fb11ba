' Part of the stand-in for the missing Zeus_Hardware assembly: HW's logging part.
' HW's log part: the log files it knows, the conversion event, and logging. While logging is on and
' the simulated device runs, every word it carries is written to a log file under LogPath (the
' layout is in LOGFILE/LogFile.vb and the README).

Imports System.Globalization
Imports System.Linq

''' <summary>What a conversion reports through HW.ConvertAction.</summary>
Public Enum ACTION_EVENT
    LOG_START
    LOG_PROGRESS
    LOG_DONE
End Enum

''' <summary>How a conversion ended: the Param of LOG_DONE.</summary>
Public Enum LOGFILE_PARAM
    CONV_COMPLETE
    CONV_STOP
    CONV_ERROR
End Enum

Partial Public Class HW

    Private ReadOnly _LogFiles As New LOGFILE.LogFileCollection(Me)
    Private ReadOnly _Unticked As New HashSet(Of String)
    Private _LogWriter As IO.StreamWriter
    Private ReadOnly _LogHeld As New List(Of KeyValuePair(Of Double, String))
    Private _LogStart As Double = -1
    Private _LogEnd As Double
    Private _LogCreated As Date
    Private _Logging As Boolean
    ''' <summary>The folder new log files go to.</summary>
    Public LogPath As String = ""

    ''' <summary>Conversion progress (LOG_PROGRESS: percent; LOG_DONE: a LOGFILE_PARAM), raised on
    ''' the thread that started the conversion.</summary>
    Public Event ConvertAction(ByVal Action As ACTION_EVENT, ByVal Param As Long)

    Friend Sub OnConvertAction(ByVal Action As ACTION_EVENT, ByVal Param As Long)
        RaiseEvent ConvertAction(Action, Param)
    End Sub

    Public ReadOnly Property LogFiles() As LOGFILE.LogFileCollection
        Get
            Return _LogFiles
        End Get
    End Property

    ''' <summary>True while words are written to a log file: setting it starts a new file under
    ''' LogPath ("Log yyyyMMdd-HHmmss.log", made with the first word), False ends it.</summary>
    Public Property Logging() As Boolean
        Get
            Return _Logging
        End Get
        Set(ByVal Value As Boolean)
            SyncLock Me
                If Value = _Logging Then Exit Property
                _Logging = Value
                If Value Then
                    _LogCreated = Now
                    _LogStart = -1 : _LogEnd = 0
                ElseIf _LogWriter IsNot Nothing OrElse _LogHeld.Count > 0 Then
                    WriteLog(Double.MaxValue)
                    _LogWriter.WriteLine("END," & Math.Round(_LogEnd).ToString(CultureInfo.InvariantCulture))
                    _LogWriter.Close()
                    _LogWriter = Nothing
                End If
            End SyncLock
        End Set
    End Property

    ''' <summary>Holds one word carried at device time At ("bus,channel,...") until WriteLog.</summary>
    Friend Sub Record(ByVal At As Double, ByVal Bus As BUS_TYPE, ByVal C As Channel, ByVal ParamArray Fields() As Object)
        If Not _Logging Then Exit Sub
        Dim Name As String = If(TypeOf C Is M1553.Channel, "", If(C.GetType.Name.StartsWith("Tx"), "TX", "RX")) & C.Number
        _LogHeld.Add(New KeyValuePair(Of Double, String)(At, {"A429", "A717", "M1553"}(Bus) & "," & Name & "," & String.Join(",", Fields)))
    End Sub

    ''' <summary>Writes the words held up to device time Time in time order, "time,bus,channel,..."
    ''' (time in ms from the first word logged): a step carries each bus in turn, and a minor
    ''' cycle's words run past the step's time.</summary>
    Friend Sub WriteLog(ByVal Time As Double)
        For Each R As KeyValuePair(Of Double, String) In _LogHeld.Where(Function(H) H.Key <= Time).OrderBy(Function(H) H.Key).ToList
            If _LogStart < 0 Then _LogStart = R.Key : WriteLogHeader()
            _LogEnd = Math.Max(_LogEnd, R.Key - _LogStart)
            _LogWriter.WriteLine((R.Key - _LogStart).ToString("0.000", CultureInfo.InvariantCulture) & "," & R.Value)
        Next
        _LogHeld.RemoveAll(Function(H) H.Key <= Time)
    End Sub

    ''' <summary>The header, written with the first word: the channels are those of the package then.</summary>
    Private Sub WriteLogHeader()
        Dim D As DEVICE.Device = ActiveDevice
        _LogWriter = New IO.StreamWriter(LogPath & "\Log " & _LogCreated.ToString("yyyyMMdd-HHmmss") & ".log")
        _LogWriter.WriteLine(LOGFILE.LogFile.Signature)
        _LogWriter.WriteLine("Device," & If(D Is Nothing, "", D.Serial))
        _LogWriter.WriteLine("Created," & _LogCreated.ToString("s"))
        _LogWriter.WriteLine("Channels," & M1553_Channels.Count & "," & A429_RxChannels.Count & "," & A429_TxChannels.Count & "," & A717_RxChannels.Count & "," & A717_TxChannels.Count)
    End Sub

    ''' <summary>Records the transfer of a 1553 message: RT, type, sub-address or mode code, bus,
    ''' the answering status word ("-" when none) and the data words ("!" after one of bad parity).</summary>
    Friend Sub Record(ByVal At As Double, ByVal M As M1553.BaseMessage, ByVal Bus As M1553.BUS_HALF)
        If Not _Logging OrElse M Is Nothing Then Exit Sub
        Dim S As M1553.DataWord = Nothing
        If TypeOf M Is M1553.RxMessage Then S = DirectCast(M, M1553.RxMessage).StatusWord
        If TypeOf M Is M1553.ModeMessage Then S = DirectCast(M, M1553.ModeMessage).StatusWord
        If TypeOf M Is M1553.TxMessage AndAlso M.RT.Answers(Bus) Then S = DirectCast(M, M1553.TxMessage).TxStatusWord
        Dim F As New List(Of Object) From {M.RT.Number, M.MessageType, M.Key, Bus, If(S Is Nothing, "-", Hex(S.Raw).PadLeft(4, "0"c))}
        For I As Integer = 0 To M.DataWords.Count - 1
            F.Add(Hex(M.DataWords(I).Raw).PadLeft(4, "0"c) & If(M.DataWords(I).Parity = PARITY.BAD, "!", ""))
        Next
        Record(At, BUS_TYPE.M1553, M.RT.Channel, F.ToArray)
    End Sub

    ''' <summary>The Filter's tick on a logged item (key "bus,channel,item"): False leaves it out of
    ''' conversion and playback.</summary>
    Friend Property Refreshable(ByVal Key As String) As Boolean
        Get
            Return Not _Unticked.Contains(Key)
        End Get
        Set(ByVal Value As Boolean)
            If Value Then _Unticked.Remove(Key) Else _Unticked.Add(Key)
        End Set
    End Property

End Class
