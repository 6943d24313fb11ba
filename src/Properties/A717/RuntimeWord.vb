' A user control that shows the live state of one A717 word (channel, label number and name, sync
' figure, word rate, raw value, timing and counts) and, optionally, the value of one data item
' taken from it. The host sets Word or DataItem, may choose DisplayFormat, then calls
' RefreshDisplay to copy current values into the labels. SetActive greys out or restores the value
' labels. Setting DataItem also sets the word, while setting Word clears the item, so the data
' panel never shows an item from a different word.
Option Explicit On
Option Strict On

Imports Zeus_Hardware

Namespace Properties.A717
Public Class RuntimeWord
  Inherits System.Windows.Forms.UserControl


#Region " Windows Form Designer generated code "

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()
    ' Double buffering with all painting done in WM_PAINT reduces flicker when the labels are
    ' rewritten on every refresh.
    SetStyle(ControlStyles.DoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)

  End Sub

#End Region


  Private _DataItem As Zeus_Hardware.A717.DataItem
  Private _Word As Zeus_Hardware.A717.Word
  Private _DisplayFormat As Zeus_UI_Comp.Display.DISPLAY_FORMAT = Zeus_UI_Comp.Display.DISPLAY_FORMAT.HEX

  Public Property Word() As Zeus_Hardware.A717.Word
    Get
      Word = _Word
    End Get
    Set(ByVal Value As Zeus_Hardware.A717.Word)
      _Word = Value
      ' Clearing the item stops a stale item that belongs to another word from staying in the data
      ' panel.
      _DataItem = Nothing
    End Set
  End Property

  Public Property DataItem() As Zeus_Hardware.A717.DataItem
    Get
      Return _DataItem
    End Get
    Set(ByVal Value As Zeus_Hardware.A717.DataItem)
      _DataItem = Value
      If Value Is Nothing = False Then
        ' A Nothing item clears the panel but leaves the previous word in place.
        _Word = Value.Word
      End If
    End Set
  End Property


  Public Property DisplayFormat() As Zeus_UI_Comp.Display.DISPLAY_FORMAT
    Get
      Return _DisplayFormat
    End Get
    Set(ByVal Value As Zeus_UI_Comp.Display.DISPLAY_FORMAT)
      _DisplayFormat = Value
    End Set
  End Property


  Public Sub RefreshDisplay()
    ' Nothing is shown until a word or item has been assigned.
    If _Word Is Nothing Then Exit Sub

    Me.SuspendLayout()
    lblChannel.Text = Trim(_Word.Channel.Name & " (" & _Word.Flow.ToString & ")")
    ' The "000" format pads the number to three digits, so 7 gives "007".
    lblLabel.Text = Format$(_Word.Number, "000") & " " & _Word.Name

    lblSyncFOM.Text = _Word.SyncFOM.ToString.Replace("_", " ")
    If _Word.Flow = FLOW_TYPE.Tx Then
      ' CType throws if a Tx word's channel is not a TxChannel.
      Dim ATxChan As Zeus_Hardware.A717.TxChannel = CType(_Word.Channel, Zeus_Hardware.A717.TxChannel)
      If ATxChan.ActiveSet Is Nothing = True Then
        lblWordRate.Text = ""
      Else
        ' Mid$ from position 4 drops the first three characters of the enum name before " wps" is
        ' added.
        lblWordRate.Text = Mid$(ATxChan.ActiveSet.WordRate.ToString, 4) & " wps"
      End If
    Else
      Dim ARxChan As Zeus_Hardware.A717.RxChannel = CType(_Word.Channel, Zeus_Hardware.A717.RxChannel)
      lblWordRate.Text = Mid$(ARxChan.WordRate.ToString, 4) & " wps"
    End If

    ' Any format other than these three leaves lblRaw unchanged.
    Select Case _DisplayFormat
      Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.DEC : lblRaw.Text = _Word.Raw.ToString
      Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.HEX : lblRaw.Text = Main.ToHex(_Word.Raw, 3, True)
      Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.BIN : lblRaw.Text = Main.ToBinary(_Word.Raw, 12, True)
    End Select

    lblAge.Text = _Word.Age.ToString
    lblCount.Text = _Word.MsgCount.ToString
    lblInterval.Text = _Word.LastInterval.ToString
    lblReceivedAt.Text = _Word.ReceivedAt.ToString

    ' Input source and encoding error apply only to received words, so for Tx those values and
    ' their captions are hidden.
    If _Word.Flow = FLOW_TYPE.Tx Then
      lblInputType.Visible = False
      Label7.Visible = False
      lblEncodingError.Visible = False
      Label8.Visible = False
    Else
      lblInputType.Visible = True
      Label7.Visible = True
      lblEncodingError.Visible = True
      Label8.Visible = True
      ' Put Label into Proper Case and Remove "_"
      lblInputType.Text = StrConv(_Word.InputSource.ToString.Replace("_", " "), VbStrConv.ProperCase)
      lblEncodingError.Text = _Word.EncodingError.ToString
    End If

    If _DataItem Is Nothing = True Then
      pnlDataItem.Visible = False
    Else
      pnlDataItem.Visible = True
      lblDataItem.Text = _DataItem.Name
      ' An empty first display value blanks the text rather than showing the units on their own.
      If _DataItem.Value.DisplayValue(0) = "" Then
        lblValue.Text = ""
      Else
        lblValue.Text = Trim(_DataItem.Value.DisplayValue(0) & " " & _DataItem.Units)
      End If
    End If
    Me.ResumeLayout()
  End Sub

  Public Sub SetActive(ByVal Active As Boolean)
    Dim AColor As Color

    ' Only the value labels change colour; the channel, label and caption labels keep theirs.
    If Active = False Then
      AColor = Color.LightGray
    Else
      AColor = Color.Black
    End If

    lblSyncFOM.ForeColor = AColor
    lblWordRate.ForeColor = AColor
    lblRaw.ForeColor = AColor
    lblAge.ForeColor = AColor
    lblCount.ForeColor = AColor
    lblInterval.ForeColor = AColor
    lblReceivedAt.ForeColor = AColor
    lblInputType.ForeColor = AColor
    lblEncodingError.ForeColor = AColor
    lblValue.ForeColor = AColor

  End Sub

End Class
End Namespace
