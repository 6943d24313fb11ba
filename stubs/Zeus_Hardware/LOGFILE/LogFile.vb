' Part of the stand-in for the missing Zeus_Hardware assembly: log files and their collection.
' Log files: a plain text file that the simulated device writes while logging is on (HW.Logging),
' then read back for its header, converted to XML, or played back into the channels' live values.
'
' Layout, one record a line, fields separated by commas:
'   ZEUS LOG 1
'   Device,<serial>
'   Created,<yyyy-MM-ddTHH:mm:ss>
'   Channels,<1553>,<429 Rx>,<429 Tx>,<717 Rx>,<717 Tx>
'   <ms>,A429,<TXn|RXn>,<label, octal>,<word, hex>
'   <ms>,A717,<TXn|RXn>,<sub-frame 1-4>,<word number>,<word, hex>
'   <ms>,M1553,<channel>,<RT>,<RX|TX|MODE>,<sub-address or mode code>,<A|B>,<status, hex, or ->,<data words, hex, ! after a bad parity>...
'   END,<length in ms>
' Times count from the first word logged. A file without its END line has Length 0.

Imports System.Globalization
Imports System.Linq
Imports System.Xml

Namespace LOGFILE

    Public Enum LOG_STATUS
        LOG_STATUS_CLOSED
        LOG_STATUS_OPEN
        LOG_STATUS_ERROR
        ''' <summary>The name Playback tests: the same as LOG_STATUS_OPEN.</summary>
        LOG_STATUS_READY = LOG_STATUS_OPEN
    End Enum

    Public Enum CV_TYPE
        CV_TYPE_ALL
        CV_TYPE_SAMPLED
    End Enum

    ''' <summary>What a conversion writes besides each message's time, bus and words.</summary>
    <Flags()> Public Enum CV_PARAMS
        CV_PACKAGE_DEFINITION = 1
        CV_MESSAGE_NUMBER = 2
        CV_CHANNEL_NUMBER = 4
        CV_MESSAGE_COUNT = 8
        CV_MODE_CODES = 16
        CV_MALFORMED_DATA = 32
    End Enum

    Public Class LogFile

        Friend Const Signature As String = "ZEUS LOG 1"
        Private ReadOnly _HW As HW
        Private _Status As LOG_STATUS = LOG_STATUS.LOG_STATUS_CLOSED
        Private _Created As Date, _Size, _Length As Long, _DeviceID As String = ""
        Private _Counts(4) As Integer
        Private _Worker As Threading.Thread
        Private _Stop As Boolean
        Private _CurrentTime As Long
        Private _Player As Threading.Timer
        Private _PlayReader As IO.StreamReader
        Private _PlayTime As Double
        Private _PlayLine() As String

        Public FileName As String = ""
        ''' <summary>The window to convert or play (ms); both 0 is the whole file.</summary>
        Public StartTime, EndTime As Long
        ''' <summary>Playback: ms of the log played at each step, and ms between steps.</summary>
        Public PB_Rate As Integer = 1000
        Public PB_Interval As Integer = 1000

        Friend Sub New(ByVal HW As HW, ByVal FileName As String)
            _HW = HW
            Me.FileName = FileName
        End Sub

        Public ReadOnly Property Status() As LOG_STATUS
            Get
                Return _Status
            End Get
        End Property

        Public ReadOnly Property Created() As Date
            Get
                Return _Created
            End Get
        End Property

        Public ReadOnly Property Size() As Long
            Get
                Return _Size
            End Get
        End Property

        ''' <summary>The recorded duration in ms; 0 when the file has no END line.</summary>
        Public ReadOnly Property Length() As Long
            Get
                Return _Length
            End Get
        End Property

        Public ReadOnly Property DeviceID() As String
            Get
                Return _DeviceID
            End Get
        End Property

        Public ReadOnly Property M1553ChannelCount() As Integer
            Get
                Return _Counts(0)
            End Get
        End Property

        Public ReadOnly Property A429RxChannelCount() As Integer
            Get
                Return _Counts(1)
            End Get
        End Property

        Public ReadOnly Property A429TxChannelCount() As Integer
            Get
                Return _Counts(2)
            End Get
        End Property

        Public ReadOnly Property A717RxChannelCount() As Integer
            Get
                Return _Counts(3)
            End Get
        End Property

        Public ReadOnly Property A717TxChannelCount() As Integer
            Get
                Return _Counts(4)
            End Get
        End Property

        ''' <summary>The log time (ms) the conversion has reached.</summary>
        Public ReadOnly Property CurrentTime() As Long
            Get
                Return _CurrentTime
            End Get
        End Property

        ''' <summary>Reads the header; Status is LOG_STATUS_OPEN when the file is a log.</summary>
        Public Sub Open()
            _Status = LOG_STATUS.LOG_STATUS_ERROR
            _Length = 0
            Try
                Using R As New IO.StreamReader(FileName)
                    If R.ReadLine() <> Signature Then Exit Sub
                    _DeviceID = R.ReadLine().Substring(7)
                    _Created = Date.Parse(R.ReadLine().Substring(8), CultureInfo.InvariantCulture)
                    Dim C() As String = R.ReadLine().Split(","c)
                    For I As Integer = 0 To 4
                        _Counts(I) = CInt(C(I + 1))
                    Next
                    _Size = R.BaseStream.Length
                    R.BaseStream.Seek(Math.Max(0, _Size - 40), IO.SeekOrigin.Begin)
                    R.DiscardBufferedData()
                    Dim Tail As String = R.ReadToEnd()
                    Dim P As Integer = Tail.LastIndexOf("END,")
                    If P >= 0 Then _Length = CLng(Val(Tail.Substring(P + 4)))
                End Using
                _Status = LOG_STATUS.LOG_STATUS_OPEN
            Catch
            End Try
        End Sub

        Public Sub Close()
            _Status = LOG_STATUS.LOG_STATUS_CLOSED
        End Sub

        ''' <summary>The records of the file between StartTime and EndTime, each split into fields.</summary>
        Private Iterator Function Records(ByVal R As IO.StreamReader) As IEnumerable(Of String())
            For I As Integer = 1 To 4
                R.ReadLine()
            Next
            Do
                Dim Line As String = R.ReadLine()
                If Line Is Nothing OrElse Line.StartsWith("END,") Then Exit Do
                Dim F() As String = Line.Split(","c)
                Dim T As Double = Double.Parse(F(0), CultureInfo.InvariantCulture)
                If EndTime > 0 AndAlso T > EndTime Then Exit Do
                If T >= StartTime AndAlso _HW.Refreshable(Key(F)) Then Yield F
            Loop
        End Function

        ''' <summary>The item a record belongs to, as the Filter's ticks name it: bus, channel and
        ''' label, sub-frame and word, or RT.</summary>
        Private Shared Function Key(ByVal F() As String) As String
            Return String.Join(",", F, 1, If(F(1) = "A717", 4, 3))
        End Function

        ''' <summary>Starts writing the messages to XML on another thread and returns; HW.ConvertAction
        ''' reports on this thread through its message loop (with none, the conversion runs here before
        ''' returning). SampleRate (ms) is the step of a sampled conversion.</summary>
        Public Sub StartConversion(ByVal Type As CV_TYPE, ByVal XMLFileName As String, ByVal Params As CV_PARAMS, ByVal SampleRate As Integer)
            Dim Context As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
            _Stop = False
            If Context Is Nothing Then Convert(Type, XMLFileName, Params, SampleRate, AddressOf _HW.OnConvertAction) : Exit Sub
            _Worker = New Threading.Thread(Sub() Convert(Type, XMLFileName, Params, SampleRate, Sub(A, P) Context.Post(Sub() _HW.OnConvertAction(A, P), Nothing)))
            _Worker.IsBackground = True
            _Worker.Start()
        End Sub

        ''' <summary>Stops the conversion; it ends with LOG_DONE, CONV_STOP.</summary>
        Public Sub StopConversion()
            _Stop = True
            If _Worker IsNot Nothing Then _Worker.Join()
        End Sub

        Private Sub Convert(ByVal Type As CV_TYPE, ByVal XMLFileName As String, ByVal Params As CV_PARAMS, ByVal SampleRate As Integer, ByVal Report As Action(Of ACTION_EVENT, Long))
            Dim Result As LOGFILE_PARAM = LOGFILE_PARAM.CONV_COMPLETE
            Report(ACTION_EVENT.LOG_START, 0)
            Try
                If Type = CV_TYPE.CV_TYPE_SAMPLED AndAlso SampleRate <= 0 Then Throw New ArgumentException("SampleRate")
                If Type = CV_TYPE.CV_TYPE_SAMPLED Then Params = Params And (CV_PARAMS.CV_PACKAGE_DEFINITION Or CV_PARAMS.CV_MESSAGE_COUNT Or CV_PARAMS.CV_MODE_CODES)
                Using R As New IO.StreamReader(FileName), W As XmlWriter = XmlWriter.Create(XMLFileName, New XmlWriterSettings With {.Indent = True})
                    W.WriteStartElement("Log")
                    W.WriteAttributeString("File", IO.Path.GetFileName(FileName))
                    W.WriteAttributeString("Device", _DeviceID)
                    W.WriteAttributeString("Created", _Created.ToString("s"))
                    W.WriteAttributeString("Start", Helper.ConvertMilliseconds(StartTime))
                    If EndTime > 0 Then W.WriteAttributeString("End", Helper.ConvertMilliseconds(EndTime))
                    Dim Counts As New Dictionary(Of String, Long), Latest As New Dictionary(Of String, String())
                    Dim Number As Long, Percent As Long = -1, NextSample As Double = StartTime
                    For Each F As String() In Records(R)
                        If _Stop Then Result = LOGFILE_PARAM.CONV_STOP : Exit For
                        Dim T As Double = Double.Parse(F(0), CultureInfo.InvariantCulture)
                        _CurrentTime = CLng(T)
                        If F(1) = "M1553" AndAlso F(4) = "MODE" AndAlso (Params And CV_PARAMS.CV_MODE_CODES) = 0 Then Continue For
                        If F(1) = "M1553" AndAlso (F(7) = "-" OrElse F.Any(Function(S) S.EndsWith("!"))) AndAlso (Params And CV_PARAMS.CV_MALFORMED_DATA) = 0 Then Continue For
                        Dim K As String = String.Join(",", F, 1, If(F(1) = "A429", 3, If(F(1) = "A717", 4, 5)))
                        If Type = CV_TYPE.CV_TYPE_SAMPLED Then
                            Do While T >= NextSample + SampleRate
                                NextSample += SampleRate
                                WriteSample(W, NextSample, Latest, Counts, Params)
                            Loop
                        End If
                        Counts(K) = If(Counts.ContainsKey(K), Counts(K), 0) + 1
                        Number += 1
                        If Type = CV_TYPE.CV_TYPE_ALL Then WriteMessage(W, F, Number, Counts(K), Params) Else Latest(K) = F
                        Dim P As Long = R.BaseStream.Position * 100 \ Math.Max(1, R.BaseStream.Length)
                        If P <> Percent Then Percent = P : Report(ACTION_EVENT.LOG_PROGRESS, P)
                    Next
                    W.WriteEndElement()
                End Using
            Catch
                Result = LOGFILE_PARAM.CONV_ERROR
            End Try
            Report(ACTION_EVENT.LOG_DONE, Result)
        End Sub

        ''' <summary>A sample: the last transfer of each message at time T (ms).</summary>
        Private Sub WriteSample(ByVal W As XmlWriter, ByVal T As Double, ByVal Latest As Dictionary(Of String, String()), ByVal Counts As Dictionary(Of String, Long), ByVal Params As CV_PARAMS)
            If Latest.Count = 0 Then Exit Sub
            W.WriteStartElement("Sample")
            W.WriteAttributeString("Time", Helper.ConvertMilliseconds(CLng(T)))
            For Each K As String In Latest.Keys
                WriteMessage(W, Latest(K), 0, Counts(K), Params)
            Next
            W.WriteEndElement()
        End Sub

        Private Sub WriteMessage(ByVal W As XmlWriter, ByVal F() As String, ByVal Number As Long, ByVal Count As Long, ByVal Params As CV_PARAMS)
            W.WriteStartElement("Message")
            W.WriteAttributeString("Time", Helper.ConvertMilliseconds(CLng(Double.Parse(F(0), CultureInfo.InvariantCulture))))
            If (Params And CV_PARAMS.CV_MESSAGE_NUMBER) <> 0 Then W.WriteAttributeString("Number", Number)
            If (Params And CV_PARAMS.CV_CHANNEL_NUMBER) <> 0 Then W.WriteAttributeString("Channel", F(2))
            If (Params And CV_PARAMS.CV_MESSAGE_COUNT) <> 0 Then W.WriteAttributeString("Count", Count)
            W.WriteAttributeString("Bus", F(1))
            Select Case F(1)
                Case "A429"
                    W.WriteAttributeString("Label", F(3))
                    W.WriteAttributeString("Data", F(4))
                Case "A717"
                    W.WriteAttributeString("SubFrame", F(3))
                    W.WriteAttributeString("Word", F(4))
                    W.WriteAttributeString("Data", F(5))
                Case Else
                    W.WriteAttributeString("RT", F(3))
                    W.WriteAttributeString("Type", F(4))
                    W.WriteAttributeString(If(F(4) = "MODE", "ModeCode", "SubAddress"), F(5))
                    W.WriteAttributeString("BusHalf", F(6))
                    W.WriteAttributeString("Status", F(7))
                    W.WriteAttributeString("Data", String.Join(" ", F, 8, F.Length - 8))
            End Select
            If (Params And CV_PARAMS.CV_PACKAGE_DEFINITION) <> 0 Then
                SyncLock GetType(Data.Convert)
                    For Each Item As KeyValuePair(Of String, String) In Decode(F)
                        W.WriteStartElement("DataItem")
                        W.WriteAttributeString("Name", Item.Key)
                        W.WriteAttributeString("Value", Item.Value)
                        W.WriteEndElement()
                    Next
                End SyncLock
            End If
            W.WriteEndElement()
        End Sub

        ''' <summary>The package's data items of a record, by name, with their values in it.</summary>
        Private Function Decode(ByVal F() As String) As List(Of KeyValuePair(Of String, String))
            Dim Items As New List(Of KeyValuePair(Of String, String))
            Dim Text As String = ""
            Select Case F(1)
                Case "A429"
                    Dim C As A429.BaseChannel = Channel(F(1), F(2))
                    If C Is Nothing Then Exit Select
                    For Each D As A429.DataItem In C.Labels(System.Convert.ToInt32(F(3), 8)).DataItems
                        D.SetConvert()
                        Data.Convert.Decode(D.ConversionType, Text, System.Convert.ToInt64(F(4), 16))
                        Items.Add(New KeyValuePair(Of String, String)(D.Name, Text))
                    Next
                Case "A717"
                    Dim C As A717.BaseChannel = Channel(F(1), F(2))
                    Dim N As Integer = CInt(F(4))
                    If C Is Nothing OrElse N > C.SubFrames(CInt(F(3)) - 1).Words.Count Then Exit Select
                    For Each D As A717.DataItem In C.SubFrames(CInt(F(3)) - 1).Words(N - 1).DataItems
                        D.SetConvert()
                        Data.Convert.Decode(D.ConversionType, Text, System.Convert.ToInt64(F(5), 16))
                        Items.Add(New KeyValuePair(Of String, String)(D.Name, Text))
                    Next
                Case Else
                    Dim M As M1553.BaseMessage = Message(F)
                    If M Is Nothing Then Exit Select
                    Dim Words() As String = F.Skip(8).Select(Function(S) S.TrimEnd("!"c)).ToArray
                    For Each D As M1553.DataItem In M.DataItems
                        Dim Last As Integer = D.WordNumber + If(D.DoubleWord, 1, 0)
                        If Last >= Words.Length Then Continue For
                        D.SetConvert()
                        Data.Convert.Decode(D.ConversionType, Text, If(D.DoubleWord, System.Convert.ToInt64(Words(Last), 16) << 16, 0L) Or System.Convert.ToInt64(Words(D.WordNumber), 16))
                        Items.Add(New KeyValuePair(Of String, String)(D.Name, Text))
                    Next
            End Select
            Return Items
        End Function

        ''' <summary>HW's channel a record names ("TX1", "RX2" or, for 1553, "1"); Nothing when HW
        ''' has no such channel.</summary>
        Private Function Channel(ByVal Bus As String, ByVal Name As String) As Zeus_Hardware.Channel
            Dim N As Integer = CInt(Name.TrimStart("TXR".ToCharArray)) - 1
            Dim L As System.Collections.IList = _HW.M1553_Channels.List
            Select Case Bus & Left(Name, 2)
                Case "A429TX" : L = _HW.A429_TxChannels.List
                Case "A429RX" : L = _HW.A429_RxChannels.List
                Case "A717TX" : L = _HW.A717_TxChannels.List
                Case "A717RX" : L = _HW.A717_RxChannels.List
            End Select
            Return If(N < L.Count, L(N), Nothing)
        End Function

        Private Function Message(ByVal F() As String) As M1553.BaseMessage
            Dim C As M1553.Channel = Channel(F(1), F(2))
            If C Is Nothing Then Return Nothing
            Dim R As M1553.RT = C.RTs(CInt(F(3)))
            Select Case F(4)
                Case "RX" : Return R.RxMessages(CInt(F(5)))
                Case "TX" : Return R.TxMessages(CInt(F(5)))
                Case Else : Return R.ModeMessages(CInt(F(5)))
            End Select
        End Function

        ''' <summary>True plays the file back into HW's channels' live values (display only), from
        ''' StartTime to EndTime: PB_Rate ms of the log every PB_Interval ms. False stops it.</summary>
        Public Property Active() As Boolean
            Get
                Return _Player IsNot Nothing
            End Get
            Set(ByVal Value As Boolean)
                SyncLock Me
                    If _Player IsNot Nothing Then _Player.Dispose() : _Player = Nothing : _PlayReader.Close()
                    If Not Value Then Exit Property
                    _PlayReader = New IO.StreamReader(FileName)
                    _PlayTime = StartTime
                    _PlayLine = Nothing
                    Dim Source As IEnumerator(Of String()) = Records(_PlayReader).GetEnumerator
                    _Player = New Threading.Timer(Sub() PlayStep(Source), Nothing, 0, Math.Max(1, PB_Interval))
                End SyncLock
            End Set
        End Property

        ''' <summary>Carries the records of the next PB_Rate ms into HW's channels.</summary>
        Private Sub PlayStep(ByVal Source As IEnumerator(Of String()))
            SyncLock Me
                If _Player Is Nothing Then Exit Sub
                _PlayTime += PB_Rate
                SyncLock _HW
                    ' Words are carried at the device's time when it runs, else at the log's time.
                    Dim Clock As Double = _PlayTime, D As DEVICE.Device = _HW.ActiveDevice
                    If D IsNot Nothing AndAlso D.Status = DEVICE.DEVICE_STATUS.Opened Then Clock = D.TimeTickCount
                    If Clock = _PlayTime Then _HW._A429Time = Clock : _HW._A717Time = Clock : _HW._M1553Time = Clock
                    Try
                        Do
                            If _PlayLine Is Nothing Then
                                If Not Source.MoveNext Then Exit Do
                                _PlayLine = Source.Current
                            End If
                            Dim T As Double = Double.Parse(_PlayLine(0), CultureInfo.InvariantCulture)
                            If T > _PlayTime Then Exit Sub
                            Play(_PlayLine, T - _PlayTime + Clock)
                            _PlayLine = Nothing
                        Loop
                    Catch
                    End Try
                    ' The end of the file or window, or a record that is not a log's, ends the playback.
                    _Player.Dispose() : _Player = Nothing : _PlayReader.Close()
                End SyncLock
            End SyncLock
        End Sub

        Private Sub Play(ByVal F() As String, ByVal T As Double)
            Select Case F(1)
                Case "A429"
                    Dim C As A429.BaseChannel = Channel(F(1), F(2))
                    If C IsNot Nothing Then C.Labels(System.Convert.ToInt32(F(3), 8)).Carry(System.Convert.ToUInt32(F(4), 16), T, A429.BUS_SPEED.BUS_HIGH_SPEED)
                Case "A717"
                    Dim C As A717.BaseChannel = Channel(F(1), F(2))
                    Dim N As Integer = CInt(F(4))
                    If C IsNot Nothing AndAlso N <= C.SubFrames(CInt(F(3)) - 1).Words.Count Then C.SubFrames(CInt(F(3)) - 1).Words(N - 1).Carry(System.Convert.ToInt16(F(5), 16), T, A717.SYNC_FOM.IN_SYNC)
                Case Else
                    Dim M As M1553.BaseMessage = Message(F)
                    If M IsNot Nothing Then M.Carry(F.Skip(8).Select(Function(S) New M1553.DataWord(System.Convert.ToUInt16(S.TrimEnd("!"c), 16), If(S.EndsWith("!"), PARITY.BAD, PARITY.GOOD))).ToList, T, If(F(6) = "B", M1553.BUS_HALF.B, M1553.BUS_HALF.A))
            End Select
        End Sub

    End Class

    ''' <summary>The log files an HW knows.</summary>
    Public Class LogFileCollection
        Implements IEnumerable(Of LogFile)

        Private ReadOnly _HW As HW
        Private ReadOnly _List As New List(Of LogFile)

        Friend Sub New(ByVal HW As HW)
            _HW = HW
        End Sub

        Public Function Add(ByVal FileName As String) As LogFile
            Dim L As New LogFile(_HW, FileName)
            _List.Add(L)
            Return L
        End Function

        Public Function GetEnumerator() As IEnumerator(Of LogFile) Implements IEnumerable(Of LogFile).GetEnumerator
            Return _List.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _List.GetEnumerator()
        End Function

    End Class

End Namespace
