' Part of the stand-in for the missing Zeus_Hardware assembly: the simulated device.
' Plain simulated stand-in for the analyser hardware: HW finds one simulated device. Opening and
' closing it change its Status, Active makes it HW's ActiveDevice, and its counters count what it
' really carries: nothing while it is idle. While it is open it carries the traffic of each bus
' (A429/Run.vb, A717/Run.vb, M1553/Run.vb), counting each word, logs it while logging is on and
' plays an active log file back (LOGFILE/).

Namespace DEVICE

    Public Enum DEVICE_STATUS
        Closed
        Opened
        DEVICE_BUSY
        INIT_ERROR
    End Enum

    Public Class Device

        Private ReadOnly _Owner As DeviceCollection
        Private _Status As DEVICE_STATUS = DEVICE_STATUS.Closed
        Private ReadOnly _Clock As New Diagnostics.Stopwatch
        Private _From As Double
        Private _Timer As Threading.Timer
        Friend _MessageCount As Long
        Friend _BufferOverflowCount As Long
        Friend _ComsErrorCount As Long

        Friend Sub New(ByVal Owner As DeviceCollection, ByVal Serial As String)
            _Owner = Owner
            Me.Serial = Serial
        End Sub

        Public ReadOnly Serial As String
        Public ReadOnly ID As Integer = 1
        Public ReadOnly Type As String = "80583"
        Public ReadOnly Description As String = "Simulated bus analyser"
        Public ReadOnly Name As String = "Simulated device"
        Public ReadOnly FirmwareVersion As String = "1.0"
        Public ReadOnly M1553ChannelCount As Integer = 2
        Public ReadOnly A429RxChannelCount As Integer = 4
        Public ReadOnly A429TxChannelCount As Integer = 4
        Public ReadOnly A717RxChannelCount As Integer = 2
        Public ReadOnly A717TxChannelCount As Integer = 2

        Public ReadOnly Property Status() As DEVICE_STATUS
            Get
                Return _Status
            End Get
        End Property

        Public ReadOnly Property MessageCount() As Long
            Get
                Return _MessageCount
            End Get
        End Property

        Public ReadOnly Property BufferOverflowCount() As Long
            Get
                Return _BufferOverflowCount
            End Get
        End Property

        Public ReadOnly Property ComsErrorCount() As Long
            Get
                Return _ComsErrorCount
            End Get
        End Property

        ''' <summary>Milliseconds the device has run while open, from the log time a playback
        ''' reached before it opened (so that the words played then are not younger than now).</summary>
        Public ReadOnly Property TimeTickCount() As Long
            Get
                Return CLng(_From) + _Clock.ElapsedMilliseconds
            End Get
        End Property

        ''' <summary>Setting True makes this device the active device of its HW.</summary>
        Public WriteOnly Property Active() As Boolean
            Set(ByVal Value As Boolean)
                If Value Then
                    _Owner._Active = Me
                ElseIf _Owner._Active Is Me Then
                    _Owner._Active = Nothing
                End If
            End Set
        End Property

        ''' <summary>Opens the device; 0 on success.</summary>
        Public Function Open() As Integer
            If _Status = DEVICE_STATUS.Opened Then Return 0
            _Status = DEVICE_STATUS.Opened
            _From = Math.Max(_From, _Owner._HW._A429Time - _Clock.Elapsed.TotalMilliseconds)
            _Clock.Start()
            _Timer = New Threading.Timer(Sub() _Owner._HW.Run(_From + _Clock.Elapsed.TotalMilliseconds), Nothing, 0, 10)
            Return 0
        End Function

        ''' <summary>Closes the device; 0 on success. Visible is kept for the callers' form.</summary>
        Public Function Close(ByVal Visible As Boolean) As Integer
            _Status = DEVICE_STATUS.Closed
            _Clock.Stop()
            If _Timer IsNot Nothing Then _Timer.Dispose() : _Timer = Nothing
            Return 0
        End Function

        Public Overrides Function ToString() As String
            Return Type & " " & Serial
        End Function

    End Class

    ''' <summary>The devices attached to one HW, in the order they were found.</summary>
    Public Class DeviceCollection
        Implements IEnumerable

        Friend ReadOnly _HW As HW
        Private ReadOnly _List As New List(Of Device)
        Friend _Active As Device

        Friend Sub New(ByVal Owner As HW)
            _HW = Owner
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Device
            Get
                Return _List(Index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return _List.Count
            End Get
        End Property

        Public ReadOnly Property ActiveDevice() As Device
            Get
                Return _Active
            End Get
        End Property

        ''' <summary>Re-enumerates the attached devices; one already listed keeps its instance.</summary>
        Public Sub Refresh(ByVal Filter As String)
            For Each Serial As String In New String() {"SIM0001"}
                If Not _List.Exists(Function(D) D.Serial = Serial) Then _List.Add(New Device(Me, Serial))
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _List.GetEnumerator()
        End Function

    End Class

End Namespace
