' A Windows Forms control that shows the live state of one ARINC 429 label, and optionally one
' data item decoded from it, as text in a fixed set of child labels. Callers assign either Label
' or DataItem, choose DisplayFormat, then call RefreshDisplay to copy the current values into the
' controls; nothing updates on its own when a property changes. SetActive only recolours the value
' fields, so it can be called before or after a refresh.
Imports Zeus_UI_Comp.Display
Imports Zeus_Hardware
Imports Zeus_Hardware.A429
Imports Zeus_Hardware.Data

Namespace Properties.A429
Public Class RuntimeLabel
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Me.SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or _
                        System.Windows.Forms.ControlStyles.DoubleBuffer Or _
                        System.Windows.Forms.ControlStyles.UserPaint, True)
    End Sub

#End Region
#Region " Private Property "
    ''' <summary>
    ''' The two fields stay consistent: a data item always brings its own label, while a label set
    ''' directly drops any data item.
    ''' </summary>
    Private _DataItem As Zeus_Hardware.A429.DataItem = Nothing
    Private _Label As BaseLabel = Nothing

    Public Property Label() As Zeus_Hardware.A429.BaseLabel
        Get
            Return _Label
        End Get
        Set(ByVal Value As Zeus_Hardware.A429.BaseLabel)
            _Label = Value
            ' Clearing the data item stops RefreshDisplay from showing a value that belongs to a
            ' different label.
            _DataItem = Nothing
        End Set
    End Property
    Public Property DataItem() As Zeus_Hardware.A429.DataItem
        Get
            Return _DataItem
        End Get
        Set(ByVal Value As Zeus_Hardware.A429.DataItem)
            _DataItem = Value
            ' Assigning Nothing clears the data item but leaves the previous label in place.
            If Value Is Nothing Then Exit Property
            _Label = Value.Label
        End Set
    End Property
    ''' <summary>
    ''' The format is only read in RefreshDisplay, so a change shows after the next refresh.
    ''' </summary>
    Private _DisplayFormat As DISPLAY_FORMAT = DISPLAY_FORMAT.HEX
    Public Property DisplayFormat() As DISPLAY_FORMAT
        Get
            Return _DisplayFormat
        End Get
        Set(ByVal Value As DISPLAY_FORMAT)
            _DisplayFormat = Value
        End Set
    End Property
#End Region
#Region " Friend Method "


    Public Sub RefreshDisplay()
        ' Without a label there is nothing to show and the fields keep their previous text.
        If (_Label Is Nothing) Then Exit Sub

        Me.SuspendLayout()
        Dim _RawLabel As Zeus_Hardware.A429.Label
        ' An SDI label wraps a plain label that holds the channel, name and SDI/SSM naming tables,
        ' so both kinds are reduced to that plain label here.
        If (TypeOf _Label Is Zeus_Hardware.A429.SDILabel) Then
            _RawLabel = DirectCast(_Label, Zeus_Hardware.A429.SDILabel).Label
        Else
            _RawLabel = DirectCast(_Label, Zeus_Hardware.A429.Label)
        End If

        lblChannel.Text = Trim(_RawLabel.Channel.Name & " (" & _RawLabel.Flow.ToString & ")")
        lblLabel.Text = _RawLabel.Octal & " " & _RawLabel.Name

        ' AndAlso keeps the SDILabels table from being indexed when the label defines no SDI
        ' names.
        If ((_RawLabel.SDISpecified = True) AndAlso (_RawLabel.SDILabels(_Label.SDI).Name <> "")) Then
            ' Mid from position 5 drops the first four characters of the enum member name, leaving
            ' only its suffix.
            lblSDI.Text = Mid(_Label.SDI.ToString, 5) & " " & _RawLabel.SDILabels(_Label.SDI).Name
        Else
            lblSDI.Text = Mid(_Label.SDI.ToString, 5)
        End If

        ' An empty SSM name shows just the code instead of leaving a trailing space.
        If (_RawLabel.SSMName(_Label.SSM) = "") Then
            lblSSM.Text = Mid(_Label.SSM.ToString, 5)
        Else
            lblSSM.Text = Mid(_Label.SSM.ToString, 5) & " " & _RawLabel.SSMName(_Label.SSM)
        End If

        Select Case _DisplayFormat
            Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.DEC
                lblRaw.Text = _Label.Raw
            Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.HEX
                lblRaw.Text = ToHex(_Label.Raw, 8, True)
            Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.BIN
                lblRaw.Text = ToBinary(_Label.Raw, 32, True)
        End Select

        lblAge.Text = _Label.Age
        lblCount.Text = _Label.MsgCount
        lblInterval.Text = _Label.LastInterval
        lblReceivedAt.Text = _Label.ReceivedAt
        lblParity.Text = _Label.Parity.ToString
        lblSpeed.Text = _Label.Speed.ToString

        ' These rows are hidden for a TX label and shown again when this control later shows an
        ' RX label.
        If (_Label.Flow = FLOW_TYPE.TX) Then
            lblBitCountError.Visible = False
            Label9.Visible = False
            lblEncodingError.Visible = False
            Label10.Visible = False
        Else
            lblBitCountError.Visible = True
            Label9.Visible = True
            lblEncodingError.Visible = True
            Label10.Visible = True
            lblBitCountError.Text = _Label.BitCountError.ToString
            lblEncodingError.Text = _Label.EncodingError.ToString
        End If

        ' The value panel is hidden entirely when only a label was assigned.
        If (_DataItem Is Nothing) Then
            pnlDataItem.Visible = False
        Else
            pnlDataItem.Visible = True
            lblDataItem.Text = _DataItem.Name
            ' SDI labels read the value stored for their own SDI, while plain labels read the NONE
            ' slot.
            If (TypeOf _Label Is Zeus_Hardware.A429.SDILabel) Then
                ' An empty display value blanks the field so the units are not shown alone.
                If (_DataItem.Value(_Label.SDI).DisplayValue(0) <> "") Then
                    lblValue.Text = Trim(_DataItem.Value(_Label.SDI).DisplayValue(0) & " " & _DataItem.Units)
                Else
                    lblValue.Text = ""
                End If
            Else
                If (_DataItem.Value(SDI_VALUES.NONE).DisplayValue(0) <> "") Then
                    lblValue.Text = Trim(_DataItem.Value(SDI_VALUES.NONE).DisplayValue(0) & " " & _DataItem.Units)
                Else
                    lblValue.Text = ""
                End If
            End If
        End If

        Me.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Only the value fields change colour; the channel, label and data item names keep theirs.
    ''' </summary>
    Public Sub SetActive(ByVal Active As Boolean)
        Dim _Color As System.Drawing.Color

        If Active = False Then
            ' Inactive fields are greyed with LightGray, while active ones use Black.
            _Color = System.Drawing.Color.LightGray
        Else
            _Color = System.Drawing.Color.Black
        End If

        lblSDI.ForeColor = _Color
        lblSSM.ForeColor = _Color
        lblRaw.ForeColor = _Color
        lblAge.ForeColor = _Color
        lblCount.ForeColor = _Color
        lblInterval.ForeColor = _Color
        lblReceivedAt.ForeColor = _Color
        lblParity.ForeColor = _Color
        lblSpeed.ForeColor = _Color
        lblBitCountError.ForeColor = _Color
        lblEncodingError.ForeColor = _Color
        lblValue.ForeColor = _Color
    End Sub
#End Region

End Class
End Namespace
