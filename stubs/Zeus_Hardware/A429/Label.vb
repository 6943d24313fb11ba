' Part of the stand-in for the missing Zeus_Hardware assembly: ARINC 429 labels, SDI and SSM.
Imports System.Xml

Namespace A429

    ''' <summary>The source/destination identifier, bits 9-10; NONE = not specified.</summary>
    Public Enum SDI_VALUES
        SDI_00
        SDI_01
        SDI_10
        SDI_11
        NONE
    End Enum

    ''' <summary>The sign/status matrix, bits 30-31; NONE = not specified.</summary>
    Public Enum SSM_VALUES
        SSM_00
        SSM_01
        SSM_10
        SSM_11
        NONE
    End Enum

    ''' <summary>A label of a channel, or one SDI of it, with its live statistics: the last word
    ''' carried and when.</summary>
    Public MustInherit Class BaseLabel
        Inherits PackageItem
        Implements IMessage

        Public Logged As Boolean
        Private _Raw As UInt32
        Private _Count As Long
        Private _Time As Double
        Private _Interval As Double
        Private _Speed As BUS_SPEED

        Public MustOverride ReadOnly Property Number() As Integer
        Public MustOverride ReadOnly Property Channel() As BaseChannel

        Public ReadOnly Property Octal() As String
            Get
                Return System.Convert.ToString(Number, 8).PadLeft(3, "0"c)
            End Get
        End Property

        Public ReadOnly Property Flow() As FLOW_TYPE
            Get
                Return If(TypeOf Channel Is TxChannel, FLOW_TYPE.TX, FLOW_TYPE.RX)
            End Get
        End Property

        ''' <summary>The last word carried.</summary>
        Public ReadOnly Property Raw() As UInt32
            Get
                Return _Raw
            End Get
        End Property

        Public Overridable ReadOnly Property SDI() As SDI_VALUES
            Get
                Return CType((_Raw >> 8) And 3UI, SDI_VALUES)
            End Get
        End Property

        Public ReadOnly Property SSM() As SSM_VALUES
            Get
                Return CType((_Raw >> 29) And 3UI, SSM_VALUES)
            End Get
        End Property

        ''' <summary>Good when the word has an odd number of ones, and before the first word.</summary>
        Public ReadOnly Property Parity() As PARITY
            Get
                Return If(_Count = 0 OrElse Ones(_Raw) Mod 2 = 1, PARITY.GOOD, PARITY.BAD)
            End Get
        End Property

        Public ReadOnly Property Speed() As BUS_SPEED
            Get
                Return _Speed
            End Get
        End Property

        Public ReadOnly Property MsgCount() As Long
            Get
                Return _Count
            End Get
        End Property

        ''' <summary>Milliseconds since the last word; blank before the first.</summary>
        Public ReadOnly Property Age() As String
            Get
                Return AgeText(_Count, Channel.HW._A429Time, _Time)
            End Get
        End Property

        ''' <summary>Milliseconds between the last two words.</summary>
        Public ReadOnly Property LastInterval() As String
            Get
                Return IntervalText(_Count, _Interval)
            End Get
        End Property

        ''' <summary>The device time of the last word.</summary>
        Public ReadOnly Property ReceivedAt() As String
            Get
                Return ReceivedAtText(_Count, _Time)
            End Get
        End Property

        ''' <summary>Words of a wrong bit count, or wrongly encoded: the simulated bus makes none.</summary>
        Public ReadOnly Property BitCountError() As Long
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property EncodingError() As Long
            Get
                Return 0
            End Get
        End Property

        ''' <summary>The whole word as a display source: this SDI's words, or any SDI's for the label.</summary>
        Public ReadOnly Property Value() As Data.BaseDataSource
            Get
                Return New DataSource(Me, Nothing, If(TypeOf Me Is SDILabel, SDI, SDI_VALUES.NONE))
            End Get
        End Property

        Private ReadOnly Property IMessage_Parity() As PARITY Implements IMessage.Parity
            Get
                Return Parity
            End Get
        End Property

        Private ReadOnly Property IMessage_ReceivedAt() As Long Implements IMessage.ReceivedAt
            Get
                Return If(_Count = 0, 0, Math.Max(1L, CLng(_Time)))
            End Get
        End Property

        ''' <summary>Records a word carried at device time Time (ms).</summary>
        Friend Overridable Sub Carry(ByVal Word As UInt32, ByVal Time As Double, ByVal Speed As BUS_SPEED)
            If _Count > 0 Then _Interval = Time - _Time
            _Raw = Word : _Time = Time : _Speed = Speed
            _Count += 1
        End Sub

        Friend Shared Function Ones(ByVal Word As UInt32) As Integer
            Dim N As Integer
            For I As Integer = 0 To 31
                If ((Word >> I) And 1UI) = 1 Then N += 1
            Next
            Return N
        End Function

        Public Overrides Function ToString() As String
            Return If(Name = "", Octal, Octal & " " & Name)
        End Function

    End Class

    ''' <summary>An ARINC 429 label: its names for the SDI and SSM codes and its data items.</summary>
    Public Class Label
        Inherits BaseLabel

        Private ReadOnly _Channel As BaseChannel
        Private ReadOnly _Number As Integer
        Public SDISpecified As Boolean
        Public ReadOnly SDILabels(3) As SDILabel
        Private ReadOnly _SSMNames() As String = {"", "", "", ""}
        Public ReadOnly DataItems As DataItemCollection

        Friend Sub New(ByVal Channel As BaseChannel, ByVal Number As Integer)
            _Channel = Channel
            _Number = Number
            For I As Integer = 0 To 3
                SDILabels(I) = New SDILabel(Me, CType(I, SDI_VALUES))
            Next
            DataItems = New DataItemCollection(Me)
        End Sub

        Public Overrides ReadOnly Property Number() As Integer
            Get
                Return _Number
            End Get
        End Property

        Public Overrides ReadOnly Property Channel() As BaseChannel
            Get
                Return _Channel
            End Get
        End Property

        ''' <summary>The name of an SSM code; blank for NONE.</summary>
        Public Property SSMName(ByVal SSM As SSM_VALUES) As String
            Get
                If SSM < 0 OrElse SSM > 3 Then Return ""
                Return _SSMNames(SSM)
            End Get
            Set(ByVal Value As String)
                _SSMNames(SSM) = Value
            End Set
        End Property

        ''' <summary>True when the package has anything of this label to keep.</summary>
        Friend ReadOnly Property Used() As Boolean
            Get
                Return Name <> "" OrElse Comment <> "" OrElse SDISpecified OrElse Logged OrElse DataItems.Count > 0 _
                    OrElse String.Join("", _SSMNames) <> "" OrElse Array.Exists(SDILabels, Function(S) S.Name <> "")
            End Get
        End Property

        ''' <summary>The Filter's tick: False leaves this label out of log conversion and playback.</summary>
        Public Property Refreshable() As Boolean
            Get
                Return Channel.HW.Refreshable("A429," & Flow.ToString & Channel.Number & "," & Octal)
            End Get
            Set(ByVal Value As Boolean)
                Channel.HW.Refreshable("A429," & Flow.ToString & Channel.Number & "," & Octal) = Value
            End Set
        End Property

        Friend Overrides Sub Carry(ByVal Word As UInt32, ByVal Time As Double, ByVal Speed As BUS_SPEED)
            MyBase.Carry(Word, Time, Speed)
            SDILabels((Word >> 8) And 3UI).Carry(Word, Time, Speed)
        End Sub

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("Number", Number)
            X.SetAttribute("Logged", Logged)
            X.SetAttribute("SDISpecified", SDISpecified)
            For I As Integer = 0 To 3
                X.SetAttribute("SDI" & I, SDILabels(I).Name)
                X.SetAttribute("SSM" & I, _SSMNames(I))
            Next
            DataItems.WriteXml(X, "DataItem")
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Logged = CBool(X.GetAttribute("Logged"))
            SDISpecified = CBool(X.GetAttribute("SDISpecified"))
            For I As Integer = 0 To 3
                SDILabels(I).Name = X.GetAttribute("SDI" & I)
                _SSMNames(I) = X.GetAttribute("SSM" & I)
            Next
            DataItems.Clear()
            DataItems.ReadXml(X, "DataItem", Function(E) DataItems.Add())
        End Sub

    End Class

    ''' <summary>One SDI code of a label, with its own name and the statistics of the words
    ''' carrying that SDI.</summary>
    Public Class SDILabel
        Inherits BaseLabel

        Public ReadOnly Label As Label
        Private ReadOnly _SDI As SDI_VALUES

        Friend Sub New(ByVal Label As Label, ByVal SDI As SDI_VALUES)
            Me.Label = Label
            _SDI = SDI
        End Sub

        Public Overrides ReadOnly Property Number() As Integer
            Get
                Return Label.Number
            End Get
        End Property

        Public Overrides ReadOnly Property Channel() As BaseChannel
            Get
                Return Label.Channel
            End Get
        End Property

        Public Overrides ReadOnly Property SDI() As SDI_VALUES
            Get
                Return _SDI
            End Get
        End Property

        ''' <summary>The SDI bits and their name, as the SDI lists show them.</summary>
        Public Overrides Function ToString() As String
            Return System.Convert.ToString(CInt(_SDI), 2).PadLeft(2, "0"c) & If(Name = "", "", " " & Name)
        End Function

    End Class

    ''' <summary>The 256 labels of a channel, indexed by label number.</summary>
    Public Class LabelCollection
        Inherits ItemCollection(Of Label)

        Friend Sub New(ByVal Channel As BaseChannel)
            For I As Integer = 0 To 255
                List.Add(New Label(Channel, I))
            Next
        End Sub

    End Class

End Namespace
