' Shows the decoded state of one bus message, and optionally one data word and one named data item
' within it, as text on labels and panels. Callers set Message, or set DataItem, which also fills
' in the message and word number, then optionally set WordNumber and DisplayFormat, then call
' RefreshDisplay. The setters only store state and never repaint, so RefreshDisplay must run after
' any change. SetActive greys out or restores the value labels without touching their text.
Imports Zeus_Hardware.M1553
Imports Zeus_Hardware.Data

Namespace Properties.M1553
Public Class RuntimeMessage
    Inherits UserControl

#Region " Windows Form Designer generated code" 

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Turning on double buffering, user painting and all painting in WM_PAINT together lets
        ' WinForms draw the control off-screen, which reduces flicker when RefreshDisplay rewrites
        ' many labels at once.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.UserPaint, True)
    End Sub
  
#End Region

    Public Property Message() As BaseMessage
        Get
            Return _Message
        End Get
        Set(ByVal Value As BaseMessage)
            ' Changing the message clears the item and sets the word number back to -1, so a word
            ' or item picked from the previous message is never shown against the new one.
            _Message = Value
            _DataItem = Nothing
            _WordNumber = -1
        End Set
    End Property

    Public Property WordNumber() As Integer
        Get
            Return _WordNumber
        End Get
        Set(ByVal Value As Integer)
            _WordNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting an item copies its message and word number in, so RefreshDisplay can show all three
    ''' levels from this one assignment. Setting Nothing clears only the item and leaves the message
    ''' and word number as they were.
    ''' </summary>
    Public Property DataItem() As Zeus_Hardware.M1553.DataItem
        Get
            Return _DataItem
        End Get
        Set(ByVal Value As Zeus_Hardware.M1553.DataItem)
            _DataItem = Value
            If Value IsNot Nothing Then
                _Message = Value.Message
                _WordNumber = Value.WordNumber
            End If
        End Set
    End Property

    ''' <summary>
    ''' Picks how raw 16-bit words are rendered: decimal, hex or binary. It defaults to HEX, as set
    ''' on its field, and takes effect only on the next RefreshDisplay.
    ''' </summary>
    Public Property DisplayFormat() As Zeus_UI_Comp.Display.DISPLAY_FORMAT
        Get
            Return _DisplayFormat
        End Get
        Set(ByVal Value As Zeus_UI_Comp.Display.DISPLAY_FORMAT)
            _DisplayFormat = Value
        End Set
    End Property

    ''' <summary>
    ''' Rewrites every label from the current fields in one pass: first the message summary, then
    ''' the command and status words by message kind, then the data word and item panels.
    ''' </summary>
    Public Sub RefreshDisplay()
        ' With no message set, the labels keep whatever text they had before.
        If _Message Is Nothing Then Exit Sub

        ' Layout is suspended until the end so that the many text and visibility changes cause a
        ' single layout pass.
        SuspendLayout()

        'Message Panel
        lblChannel.Text = _Message.RT.Channel.Name
        ' Format with "00" pads to two digits. For example, RT number 5 named "NAV" shows as "05
        ' NAV", and subaddress 3 shows as "03".
        lblRT.Text = Format(_Message.RT.Number, "00") & " " & _Message.RT.Name
        lblMessage.Text = Format(_Message.SubAddress, "00") & " " & _Message.MessageType.ToString & " " & _Message.Name
        lblWordCount.Text = CType(_Message.DataWords.Count, String)
        lblAge.Text = CType(_Message.Age, String)
        lblCount.Text = CType(_Message.MsgCount, String)
        lblInterval.Text = CType(_Message.LastInterval, String)
        lblReceivedAt.Text = CType(_Message.ReceivedAt, String)
        lblParity.Text = _Message.Parity.ToString
        lblBus.Text = _Message.Bus.ToString
        lblManchesterError.Text = CType(_Message.ManchesterError, String)

        ' Select Case True tests each TypeOf in order and runs only the first match. A message of
        ' none of these three kinds leaves the command and status labels as they were.
        Select Case True
            Case TypeOf _Message Is RxMessage
                Dim rxMsg As RxMessage = CType(_Message, RxMessage)

                ' Rx messages have one command word and one status word, so the Tx rows and their
                ' captions Label18 and Label16 are hidden.
                lblTxCmdWord.Visible = False
                Label18.Visible = False
                lblTxStatusWord.Visible = False
                Label16.Visible = False
                Label10.Text = "Rx Cmd Word:"
                Label11.Text = "Rx Status Word:"

                Select Case _DisplayFormat
                    Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.DEC
                        lblRxCmdWord.Text = CType(rxMsg.CommandWord.Raw, String)
                    Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.HEX
                        lblRxCmdWord.Text = ToHex(rxMsg.CommandWord.Raw, 4, True)
                    Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.BIN
                        lblRxCmdWord.Text = ToBinary(rxMsg.CommandWord.Raw, 16, True)
                End Select

                ' A missing status word is shown as the text MISSING rather than as a number.
                If rxMsg.StatusWord Is Nothing Then
                    lblRxStatusWord.Text = "MISSING"
                Else
                    Select Case _DisplayFormat
                        Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.DEC
                            lblRxStatusWord.Text = CType(rxMsg.StatusWord.Raw, String)
                        Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.HEX
                            lblRxStatusWord.Text = ToHex(rxMsg.StatusWord.Raw, 4, True)
                        Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.BIN
                            lblRxStatusWord.Text = ToBinary(rxMsg.StatusWord.Raw, 16, True)
                    End Select
                End If


            ' Tx messages carry both an Rx and a Tx command and status pair, so all four rows are
            ' shown. Label10 and Label11 are reset here because an earlier mode message may have
            ' changed them.
            Case TypeOf _Message Is TxMessage
                Dim msg As TxMessage = CType(_Message, TxMessage)

                lblTxCmdWord.Visible = True
                Label18.Visible = True
                lblTxStatusWord.Visible = True
                Label16.Visible = True
                Label10.Text = "Rx Cmd Word:"
                Label11.Text = "Rx Status Word:"

                ' An absent Rx command word leaves the label blank instead of reading Raw from
                ' Nothing.
                If msg.RxCommandWord Is Nothing Then
                    lblRxCmdWord.Text = ""
                Else
                    Select Case _DisplayFormat
                        Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.DEC
                            lblRxCmdWord.Text = CType(msg.RxCommandWord.Raw, String)
                        Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.HEX
                            lblRxCmdWord.Text = ToHex(msg.RxCommandWord.Raw, 4, True)
                        Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.BIN
                            lblRxCmdWord.Text = ToBinary(msg.RxCommandWord.Raw, 16, True)
                    End Select
                End If

                Select Case _DisplayFormat
                    Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.DEC
                        lblTxCmdWord.Text = CType(msg.TxCommandWord.Raw, String)
                    Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.HEX
                        lblTxCmdWord.Text = ToHex(msg.TxCommandWord.Raw, 4, True)
                    Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.BIN
                        lblTxCmdWord.Text = ToBinary(msg.TxCommandWord.Raw, 16, True)
                End Select

                ' The Rx status label follows RxStatusResponse rather than only whether the word
                ' exists. Its raw value is formatted only when the response is VALID and the word
                ' is present.
                Select Case msg.RxStatusResponse
                    Case STATUS_RESPONSE.MISSING
                        lblRxStatusWord.Text = "MISSING"
                    Case STATUS_RESPONSE.NA
                        lblRxStatusWord.Text = "NA"
                    Case STATUS_RESPONSE.VALID
                        If Not msg.RxStatusWord Is Nothing Then
                            Select Case _DisplayFormat
                                Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.DEC
                                    lblRxStatusWord.Text = CType(msg.RxStatusWord.Raw, String)
                                Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.HEX
                                    lblRxStatusWord.Text = ToHex(msg.RxStatusWord.Raw, 4, True)
                                Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.BIN
                                    lblRxStatusWord.Text = ToBinary(msg.RxStatusWord.Raw, 16, True)
                            End Select
                        End If
                End Select

                ' The Tx status word, unlike the Rx one, is judged only on whether it is present.
                If msg.TxStatusWord Is Nothing Then
                    lblTxStatusWord.Text = "MISSING"
                Else
                    Select Case _DisplayFormat
                        Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.DEC
                            lblTxStatusWord.Text = CType(msg.TxStatusWord.Raw, String)
                        Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.HEX
                            lblTxStatusWord.Text = ToHex(msg.TxStatusWord.Raw, 4, True)
                        Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.BIN
                            lblTxStatusWord.Text = ToBinary(msg.TxStatusWord.Raw, 16, True)
                    End Select
                End If

            ' Mode messages reuse the Rx rows under neutral captions. Missing words show blank
            ' here, not MISSING.
            Case TypeOf _Message Is ModeMessage
                Dim msg As ModeMessage = CType(_Message, ModeMessage)

                lblTxCmdWord.Visible = False
                Label18.Visible = False
                lblTxStatusWord.Visible = False
                Label16.Visible = False
                Label10.Text = "Cmd Word:"
                Label11.Text = "Status Word:"

                If msg.CommandWord Is Nothing Then
                    lblRxCmdWord.Text = ""
                Else
                    Select Case _DisplayFormat
                        Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.DEC
                            lblRxCmdWord.Text = CType(msg.CommandWord.Raw, String)
                        Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.HEX
                            lblRxCmdWord.Text = ToHex(msg.CommandWord.Raw, 4, True)
                        Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.BIN
                            lblRxCmdWord.Text = ToBinary(msg.CommandWord.Raw, 16, True)
                    End Select
                End If

                If msg.StatusWord Is Nothing Then
                    lblRxStatusWord.Text = ""
                Else
                    Select Case _DisplayFormat
                        Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.DEC
                            lblRxStatusWord.Text = CType(msg.StatusWord.Raw, String)
                        Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.HEX
                            lblRxStatusWord.Text = ToHex(msg.StatusWord.Raw, 4, True)
                        Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.BIN
                            lblRxStatusWord.Text = ToBinary(msg.StatusWord.Raw, 16, True)
                    End Select
                End If
                
        End Select


        'Word Panel
        If _WordNumber = -1 Then
            ' A word number of -1 means no word is selected, so both the word panel and the item
            ' panel are hidden.
            pnlDataWord.Visible = False
            pnlDataItem.Visible = False

        Else
            pnlDataWord.Visible = True
            ' The word number indexes DataWords directly. It comes either from the WordNumber
            ' property or from the item set through DataItem.
            Dim word As DataWord = _Message.DataWords(_WordNumber)

            ' A Nothing entry in DataWords blanks the raw and parity labels but still shows the
            ' word's name below.
            If word Is Nothing Then
                lblWordRaw.Text = ""
                lblWordParity.Text = ""
            Else
                Select Case _DisplayFormat
                    Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.DEC
                        lblWordRaw.Text = CType(word.Raw, String)
                    Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.HEX
                        lblWordRaw.Text = ToHex(word.Raw, 4, True)
                    Case Zeus_UI_Comp.Display.DISPLAY_FORMAT.BIN
                        lblWordRaw.Text = ToBinary(word.Raw, 16, True)
                End Select

                lblWordParity.Text = word.Parity.ToString
            End If

            ' This prints the padded index and that slot's name, for example "07 " followed by
            ' WordNames(7).
            lblWord.Text = Format(_WordNumber, "00") & " " & _Message.DataWords.WordNames(_WordNumber)

            ' The item panel appears only inside a shown word panel, and only when an item was
            ' assigned.
            If _DataItem IsNot Nothing Then
                pnlDataItem.Visible = True

                lblDataItem.Text = _DataItem.Name

                ' An empty display value blanks the label so the units do not appear alone. Trim
                ' drops the trailing space when Units is empty, so "12" with no units shows as
                ' "12".
                If Not _DataItem.Value.DisplayValue = "" Then
                    lblValue.Text = Trim(_DataItem.Value.DisplayValue & " " & _DataItem.Units)
                Else
                    lblValue.Text = ""
                End If
            Else
                pnlDataItem.Visible = False
            End If
        End If

        ' Applies the layout suspended at the top in one pass.
        ResumeLayout()

    End Sub

    ''' <summary>
    ''' Changes only the foreground colour of the value labels, light grey when inactive and black
    ''' when active. Names, captions and panel visibility are left alone, so it can be called before
    ''' or after RefreshDisplay.
    ''' </summary>
    Public Sub SetActive(ByVal Active As Boolean)
        Dim fColor As Color

        If Active = False Then
            fColor = Color.LightGray
        Else
            fColor = Color.Black
        End If

        lblWordCount.ForeColor = fColor
        lblAge.ForeColor = fColor
        lblCount.ForeColor = fColor
        lblInterval.ForeColor = fColor
        lblReceivedAt.ForeColor = fColor
        lblParity.ForeColor = fColor
        lblBus.ForeColor = fColor
        lblManchesterError.ForeColor = fColor
        lblRxCmdWord.ForeColor = fColor
        lblTxCmdWord.ForeColor = fColor
        lblRxStatusWord.ForeColor = fColor
        lblTxStatusWord.ForeColor = fColor
        lblWordRaw.ForeColor = fColor
        lblWordParity.ForeColor = fColor
        lblValue.ForeColor = fColor
    End Sub

    'Private Variables
    Private _DataItem As Zeus_Hardware.M1553.DataItem
    ''' <summary>
    ''' -1 is the "no word selected" value, and the Message setter also returns the field to it.
    ''' </summary>
    Private _WordNumber As Integer = -1
    Private _Message As BaseMessage
    Private _DisplayFormat As Zeus_UI_Comp.Display.DISPLAY_FORMAT = Zeus_UI_Comp.Display.DISPLAY_FORMAT.HEX

End Class
End Namespace
