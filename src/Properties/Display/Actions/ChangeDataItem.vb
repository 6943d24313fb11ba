' A WinForms panel that edits one "change data item" action on a display page item, walking the
' user through a cascade of combo boxes: source, A429 transmit channel, label, SDI, data item,
' value and set. Each selection handler clears and refills the boxes below it, so selections must
' be made top-down. LoadAction drives the same cascade by setting the selections in order, and
' Save validates the value through ValueValid before writing into the action, creating the action
' first if needed.
Imports System.Windows.Forms

Namespace Properties.Display.Actions
Public Class ChangeDataItem : Inherits UserControl : Implements IAction

    Private _PageItem As Zeus_Hardware.Display.PageItem.Base
    Private _Action As Zeus_Hardware.Display.Action.ChangeDataItem
    Private _HW As Zeus_Hardware.HW


    ''' <summary>
    ''' PageItem must belong to a page, page group and hardware object, because the hardware is read
    ''' here to fill the channel list. Without an existing action, selecting source 0 starts the
    ''' cascade with defaults.
    ''' </summary>
    Sub New(ByRef PageItem As Zeus_Hardware.Display.PageItem.Base, Optional ByRef Action As Zeus_Hardware.Display.Action.ChangeDataItem = Nothing)
        MyBase.New()
        InitializeComponent()

        _PageItem = PageItem
        _Action = Action
        _HW = _PageItem.Page.PageGroup.HW

        If _Action Is Nothing Then
            cboSource.SelectedIndex = 0

        Else
            LoadAction()

        End If
    End Sub


    Public ReadOnly Property Control() As System.Windows.Forms.Control _
    Implements IAction.Control
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' Returns False without touching the action when validation fails. A new action is added only
    ''' on success, and only by treating the page item as a Button.
    ''' </summary>
    Public Function Save() As Boolean _
    Implements IAction.Save
        If ValueValid() = False Then
            MsgBox("Incorrect parameters, cannot save action.", MsgBoxStyle.Exclamation, "Cannot Save Action")
            Return False
        End If

        If _Action Is Nothing Then _Action = DirectCast(_PageItem, Zeus_Hardware.Display.PageItem.Button).Actions.Add(Zeus_Hardware.Display.ACTION_TYPE.Change_Data_Item)
        _Action.DataItem = cboDataItem.SelectedItem
        ' A string here can only be the "<Current Active Set>" placeholder, so it is stored as
        ' Nothing. LoadAction maps Nothing back to index 0.
        If TypeOf cboSet.SelectedItem Is String Then
            _Action.Set = Nothing
        Else
            _Action.Set = cboSet.SelectedItem
        End If
        _Action.Value = cboValue.Text

        ' The SDI choice is kept as its index in text form, or an empty string when the label has
        ' no SDI box.
        If cboSDI.Visible Then
            _Action.Tag = CStr(cboSDI.SelectedIndex)

        Else
            _Action.Tag = ""

        End If

        Return True

    End Function

    ''' <summary>
    ''' Every box below the source is reset. Only index 0 has a source, so any other index leaves
    ''' all of them hidden.
    ''' </summary>
    Private Sub cboSource_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSource.SelectedIndexChanged
        ClearChannel()
        ClearLabel()
        ClearSDI()
        ClearDataItem()
        ClearValue()
        ClearSet()

        Select Case cboSource.SelectedIndex
            Case 0      ' A429 Tx Channels
                Dim TxChan As Zeus_Hardware.A429.TxChannel
                For Each TxChan In _HW.A429_TxChannels
                    cboChannel.Items.Add(TxChan)
                Next
        End Select

        If cboChannel.Items.Count > 0 Then
            cboChannel.Visible = True
            Label2.Visible = True
            cboChannel.SelectedIndex = 0
        End If
    End Sub

    Private Sub cboChannel_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboChannel.SelectedIndexChanged
        ClearLabel()
        ClearSDI()
        ClearDataItem()
        ClearValue()
        ClearSet()

        Dim Lbl As Zeus_Hardware.A429.Label
        ' SelectedItem is typed Object here, so Labels and Sets are resolved late at run time.
        For Each Lbl In cboChannel.SelectedItem.Labels
            cboLabel.Items.Add(Lbl)
        Next

        ' The placeholder comes first, so the set box always has at least one entry and is always
        ' shown once a channel is picked.
        cboSet.Items.Add("<Current Active Set>")
        Dim Set_ As Zeus_Hardware.A429.Set
        For Each Set_ In cboChannel.SelectedItem.Sets
            cboSet.Items.Add(Set_)
        Next

        cboLabel.Visible = True
        Label4.Visible = True
        If cboLabel.Items.Count > 0 Then cboLabel.SelectedIndex = 0

        If cboSet.Items.Count > 0 Then
            cboSet.Visible = True
            Label7.Visible = True
            cboSet.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' The set box is left alone because sets depend only on the channel.
    ''' </summary>
    Private Sub cboLabel_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboLabel.SelectedIndexChanged
        ClearSDI()
        ClearDataItem()
        ClearValue()

        Dim SDILbl As Zeus_Hardware.A429.SDILabel
        If cboLabel.SelectedItem.SDISpecified Then
            For Each SDILbl In cboLabel.SelectedItem.SDILabels
                cboSDI.Items.Add(SDILbl)
            Next
            ' "<ANY>" follows the SDI labels, so its index is one past the last SDI label.
            cboSDI.Items.Add("<ANY>")
        End If

        Dim DataItem As Zeus_Hardware.A429.DataItem
        For Each DataItem In cboLabel.SelectedItem.DataItems
            cboDataItem.Items.Add(DataItem)
        Next

        If cboSDI.Items.Count > 0 Then
            cboSDI.Visible = True
            Label5.Visible = True
            cboSDI.SelectedIndex = 4
        End If

        If cboDataItem.Items.Count > 0 Then
            cboDataItem.Visible = True
            Label3.Visible = True
            cboDataItem.SelectedIndex = 0
        End If
    End Sub

    Private Sub cboDataItem_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboDataItem.SelectedIndexChanged
        Dim DataItem As Zeus_Hardware.A429.DataItem = cboDataItem.SelectedItem

        ClearValue()

        cboValue.Visible = True
        Label6.Visible = True

        ' Enumerated items get a fixed pick list of their texts. Other types get a free-text box
        ' whose typed value is checked by ValueValid on save.
        If DataItem.ConversionType = Zeus_Hardware.CONVERSION_TYPE.Enum_Bit Or DataItem.ConversionType = Zeus_Hardware.CONVERSION_TYPE.Enum_UInt32 Then
            cboValue.DropDownStyle = ComboBoxStyle.DropDownList
            Dim i As Integer
            For i = 0 To DataItem.EnumTextArray.Length - 1
                cboValue.Items.Add(DataItem.EnumTextArray(i))
            Next i
            If cboValue.Items.Count > 0 Then cboValue.SelectedIndex = 0

        Else
            cboValue.DropDownStyle = ComboBoxStyle.DropDown

        End If

    End Sub

#Region "Clear"

    Private Sub ClearChannel()
        cboChannel.Visible = False
        Label2.Visible = False
        cboChannel.Items.Clear()
    End Sub


    Private Sub ClearLabel()
        cboLabel.Visible = False
        Label4.Visible = False
        cboLabel.Items.Clear()
    End Sub

    Private Sub ClearSDI()
        cboSDI.Visible = False
        Label5.Visible = False
        cboSDI.Items.Clear()
    End Sub

    Private Sub ClearDataItem()
        cboDataItem.Visible = False
        Label3.Visible = False
        cboDataItem.Items.Clear()
    End Sub

    ''' <summary>
    ''' The text is blanked as well, because a DropDown-style box keeps typed text after its items
    ''' are cleared.
    ''' </summary>
    Private Sub ClearValue()
        cboValue.Visible = False
        Label6.Visible = False
        cboValue.Items.Clear()
        cboValue.Text = ""
    End Sub

    Private Sub ClearSet()
        cboSet.Visible = False
        Label7.Visible = False
        cboSet.Items.Clear()
    End Sub

#End Region

#Region "Load"

    ''' <summary>
    ''' Each assignment fires the matching handler, which refills the next box, so the order
    ''' channel, label, SDI, data item, value, set matters. With On Error Resume Next, a step that
    ''' fails, such as a non-numeric Tag, is skipped and the rest still run.
    ''' </summary>
    Private Sub LoadAction()
        On Error Resume Next

        Dim DataItem As Zeus_Hardware.A429.DataItem = _Action.DataItem

        cboSource.SelectedIndex = 0
        cboChannel.SelectedItem = DataItem.Label.Channel
        cboLabel.SelectedItem = DataItem.Label
        If cboSDI.Visible Then cboSDI.SelectedIndex = CInt(_Action.Tag)
        cboDataItem.SelectedItem = DataItem
        ' The value is set after the data item because that handler clears the value box.
        cboValue.Text = _Action.Value

        If _Action.Set Is Nothing Then
            cboSet.SelectedIndex = 0
        Else
            cboSet.SelectedItem = _Action.Set
        End If

    End Sub

#End Region

    Private Function ValueValid() As Boolean
        Dim Conv As Zeus_Hardware.Data.Convert
        Dim DataItem As Zeus_Hardware.A429.DataItem = cboDataItem.SelectedItem
        If DataItem Is Nothing Then Return False

        Dim Min, Max As String
        Dim ReturnValue As Integer
        Dim SendString As String = cboValue.Text
        Dim SendWord As UInt32

        With Conv
            .Enum_Text = DataItem.EnumText
            .Length = DataItem.Length
            .MSB_Pos = DataItem.MSBPos
            .MSB_Weight = DataItem.MSBWeight
            .Positive = DataItem.PositivePrefix
            .Negative = DataItem.NegativePrefix
            .Precision = DataItem.Precision
            .Sign_Pos = DataItem.SignPos
        End With

        ' A nonzero result counts as invalid, and the range for the conversion type is then shown
        ' to the user.
        ReturnValue = Zeus_Hardware.Data.Convert.Encode(DataItem.ConversionType, SendString, SendWord)

        If ReturnValue Then
            Zeus_Hardware.Data.Convert.GetRange(DataItem.ConversionType, Min, Max)

            MsgBox("The specified value for this data item must be between " & Min & " and " & Max & ".", MsgBoxStyle.Exclamation, "Invalid Value")
            Return False

        Else
            ' On success the box is given SendString, so what is saved is the text after Encode
            ' has run.
            cboValue.Text = SendString
            Return True

        End If

    End Function

End Class
End Namespace
