' Part of the stand-in for the missing Zeus_Hardware assembly: the actions of a page's buttons.
Imports System.Xml

''' <summary>A transmit or emulation set that an action can make active or reset.</summary>
Public Interface ISet
End Interface

Namespace Display.Action

    ''' <summary>What a button does when pressed; each kind keeps its own settings.</summary>
    Public MustInherit Class Base

        Public ReadOnly Button As PageItem.Button
        Public Enabled As Boolean = True

        Protected Sub New(ByVal Button As PageItem.Button)
            Me.Button = Button
        End Sub

        Public MustOverride ReadOnly Property Type() As ACTION_TYPE

        ''' <summary>Removes the action from its button.</summary>
        Public Sub Delete()
            Button.Actions.List.Remove(Me)
        End Sub

        ''' <summary>False once what it acts on is gone from the package.</summary>
        Friend Overridable Function Valid() As Boolean
            Return True
        End Function

        Friend Overridable Sub WriteXml(ByVal X As XmlElement)
            X.SetAttribute("Enabled", Enabled)
        End Sub

        Friend Overridable Sub ReadXml(ByVal X As XmlElement)
            Enabled = CBool(X.GetAttribute("Enabled"))
        End Sub

        ''' <summary>Binds what the package file names, once every part is read.</summary>
        Friend Overridable Sub Resolve()
        End Sub

        Protected ReadOnly Property HW() As HW
            Get
                Return Button.Page.PageGroup.HW
            End Get
        End Property

    End Class

    Public Class ActionCollection
        Implements IEnumerable(Of Base)

        Friend ReadOnly List As New List(Of Base)
        Private ReadOnly _Button As PageItem.Button

        Friend Sub New(ByVal Button As PageItem.Button)
            _Button = Button
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Base
            Get
                Return List(Index)
            End Get
        End Property

        ''' <summary>Appends a new action of the type.</summary>
        Public Function Add(ByVal Type As ACTION_TYPE) As Base
            Dim A As Base
            Select Case Type
                Case ACTION_TYPE.Goto_Page : A = New GotoPage(_Button)
                Case ACTION_TYPE.Execute : A = New Execute(_Button)
                Case ACTION_TYPE.CHANGEPAGEITEM : A = New ChangePageItem(_Button)
                Case ACTION_TYPE.SetLogging : A = New SetLogging(_Button)
                Case ACTION_TYPE.Change_Data_Item : A = New ChangeDataItem(_Button)
                Case Else : A = New ChangeSet(_Button)
            End Select
            List.Add(A)
            Return A
        End Function

        Public Sub Clear()
            List.Clear()
        End Sub

        ''' <summary>Drops the actions whose page, item, set or data item is gone.</summary>
        Public Sub CheckValidity()
            List.RemoveAll(Function(A) Not A.Valid)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Base) Implements IEnumerable(Of Base).GetEnumerator
            Return List.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function

    End Class

    ''' <summary>Makes a set active, or resets it to its saved values.</summary>
    Public Class ChangeSet
        Inherits Base

        Public Enum CHANGE_TYPE
            Activate
            Reset
        End Enum

        Public [Set] As ISet
        Public ChangeType As CHANGE_TYPE
        Private _Ref As String = ""

        Friend Sub New(ByVal Button As PageItem.Button)
            MyBase.New(Button)
        End Sub

        Public Overrides ReadOnly Property Type() As ACTION_TYPE
            Get
                Return ACTION_TYPE.ChangeSet
            End Get
        End Property

        Friend Overrides Function Valid() As Boolean
            Return [Set] IsNot Nothing AndAlso FindSet(HW, SetRef([Set])) Is [Set]
        End Function

        ''' <summary>How the package file names a set.</summary>
        Friend Shared Function SetRef(ByVal S As ISet) As String
            Select Case True
                Case TypeOf S Is A429.Set
                    With CType(S, A429.Set)
                        Return "A429|" & .Channel.Number & "|" & .Channel.Sets.IndexOf(CType(S, A429.Set))
                    End With
                Case TypeOf S Is A717.Set
                    With CType(S, A717.Set)
                        Return "A717|" & .Channel.Number & "|" & .Channel.Sets.IndexOf(CType(S, A717.Set))
                    End With
                Case TypeOf S Is M1553.BusController.Set
                    With CType(S, M1553.BusController.Set)
                        Return "BC|" & .Channel.Number & "|" & .Channel.BusController.Sets.IndexOf(CType(S, M1553.BusController.Set))
                    End With
                Case Else
                    With CType(S, M1553.RTEmulator.Set)
                        Return "RTE|" & .RT.Channel.Number & "|" & .RT.Number & "|" & .RT.Sets.IndexOf(CType(S, M1553.RTEmulator.Set))
                    End With
            End Select
        End Function

        Friend Shared Function FindSet(ByVal HW As HW, ByVal Ref As String) As ISet
            Dim P() As String = Ref.Split("|"c)
            Try
                Dim C As Integer = CInt(P(1)) - 1
                Select Case P(0)
                    Case "A429" : Return HW.A429_TxChannels(C).Sets(CInt(P(2)))
                    Case "A717" : Return HW.A717_TxChannels(C).Sets(CInt(P(2)))
                    Case "BC" : Return HW.M1553_Channels(C).BusController.Sets(CInt(P(2)))
                    Case "RTE" : Return HW.M1553_Channels(C).RTs(CInt(P(2))).Sets(CInt(P(3)))
                End Select
            Catch ex As Exception When TypeOf ex Is ArgumentOutOfRangeException OrElse TypeOf ex Is InvalidCastException
            End Try
            Return Nothing
        End Function

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            If [Set] IsNot Nothing Then X.SetAttribute("Set", SetRef([Set]))
            X.SetAttribute("ChangeType", ChangeType.ToString)
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            _Ref = X.GetAttribute("Set")
            ChangeType = CType([Enum].Parse(GetType(CHANGE_TYPE), X.GetAttribute("ChangeType")), CHANGE_TYPE)
        End Sub

        Friend Overrides Sub Resolve()
            If _Ref <> "" Then [Set] = FindSet(HW, _Ref)
        End Sub

        Public Overrides Function ToString() As String
            Return If(ChangeType = CHANGE_TYPE.Activate, "Activate set ", "Reset set ") & CStr(If([Set] Is Nothing, "", [Set].ToString))
        End Function

    End Class

    ''' <summary>Shows another page.</summary>
    Public Class GotoPage
        Inherits Base

        Public Page As Page
        Private _Ref As String = ""

        Friend Sub New(ByVal Button As PageItem.Button)
            MyBase.New(Button)
        End Sub

        Public Overrides ReadOnly Property Type() As ACTION_TYPE
            Get
                Return ACTION_TYPE.Goto_Page
            End Get
        End Property

        Friend Overrides Function Valid() As Boolean
            Return Page IsNot Nothing AndAlso Page.PageGroup.Pages.Contains(Page) AndAlso HW.Package.PageGroups.Contains(Page.PageGroup)
        End Function

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            If Page IsNot Nothing Then X.SetAttribute("Page", HW.Package.PageGroups.IndexOf(Page.PageGroup) & "|" & Page.PageGroup.Pages.IndexOf(Page))
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            _Ref = X.GetAttribute("Page")
        End Sub

        Friend Overrides Sub Resolve()
            If _Ref = "" Then Exit Sub
            Dim P() As String = _Ref.Split("|"c)
            If CInt(P(0)) < HW.Package.PageGroups.Count AndAlso CInt(P(1)) < HW.Package.PageGroups(CInt(P(0))).Pages.Count Then Page = HW.Package.PageGroups(CInt(P(0))).Pages(CInt(P(1)))
        End Sub

        Public Overrides Function ToString() As String
            Return "Go to page " & If(Page Is Nothing, "", Page.PageGroup.Name & " / " & Page.Name)
        End Function

    End Class

    ''' <summary>Runs a command line.</summary>
    Public Class Execute
        Inherits Base

        Public Command As String = ""

        Friend Sub New(ByVal Button As PageItem.Button)
            MyBase.New(Button)
        End Sub

        Public Overrides ReadOnly Property Type() As ACTION_TYPE
            Get
                Return ACTION_TYPE.Execute
            End Get
        End Property

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("Command", Command)
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Command = X.GetAttribute("Command")
        End Sub

        Public Overrides Function ToString() As String
            Return "Execute " & Command
        End Function

    End Class

    ''' <summary>Shows or hides another item of the same page.</summary>
    Public Class ChangePageItem
        Inherits Base

        Public PageItemToChange As PageItem.Base
        Public Show As Boolean
        Private _Ref As Integer = -1

        Friend Sub New(ByVal Button As PageItem.Button)
            MyBase.New(Button)
        End Sub

        Public Overrides ReadOnly Property Type() As ACTION_TYPE
            Get
                Return ACTION_TYPE.CHANGEPAGEITEM
            End Get
        End Property

        Friend Overrides Function Valid() As Boolean
            Return PageItemToChange IsNot Nothing AndAlso Button.Page.PageItems.Contains(PageItemToChange)
        End Function

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("PageItem", Button.Page.PageItems.IndexOf(PageItemToChange))
            X.SetAttribute("Show", Show)
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            _Ref = CInt(X.GetAttribute("PageItem"))
            Show = CBool(X.GetAttribute("Show"))
        End Sub

        Friend Overrides Sub Resolve()
            If _Ref >= 0 AndAlso _Ref < Button.Page.PageItems.Count Then PageItemToChange = Button.Page.PageItems(_Ref)
        End Sub

        Public Overrides Function ToString() As String
            Return If(Show, "Show ", "Hide ") & CStr(If(PageItemToChange Is Nothing, "", PageItemToChange.ToString))
        End Function

    End Class

    ''' <summary>Starts or stops logging.</summary>
    Public Class SetLogging
        Inherits Base

        Public Start As Boolean

        Friend Sub New(ByVal Button As PageItem.Button)
            MyBase.New(Button)
        End Sub

        Public Overrides ReadOnly Property Type() As ACTION_TYPE
            Get
                Return ACTION_TYPE.SetLogging
            End Get
        End Property

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            X.SetAttribute("Start", Start)
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            Start = CBool(X.GetAttribute("Start"))
        End Sub

        Public Overrides Function ToString() As String
            Return If(Start, "Start logging", "Stop logging")
        End Function

    End Class

    ''' <summary>Sets an ARINC 429 transmit data item to a value, in a set or (Set Nothing) in the
    ''' channel's active set; Tag holds the SDI index as text, or "".</summary>
    Public Class ChangeDataItem
        Inherits Base

        Public DataItem As A429.DataItem
        Public [Set] As A429.Set
        Public Value As String = ""
        Public Tag As String = ""
        Private _Ref As String = ""

        Friend Sub New(ByVal Button As PageItem.Button)
            MyBase.New(Button)
        End Sub

        Public Overrides ReadOnly Property Type() As ACTION_TYPE
            Get
                Return ACTION_TYPE.Change_Data_Item
            End Get
        End Property

        Friend Overrides Function Valid() As Boolean
            Return DataItem IsNot Nothing AndAlso DataItem.Label.DataItems.Contains(DataItem) AndAlso ([Set] Is Nothing OrElse [Set].Channel.Sets.Contains([Set]))
        End Function

        Friend Overrides Sub WriteXml(ByVal X As XmlElement)
            MyBase.WriteXml(X)
            If DataItem IsNot Nothing Then X.SetAttribute("DataItem", DataItem.Label.Channel.Number & "|" & DataItem.Label.Number & "|" & DataItem.Number)
            X.SetAttribute("Set", If([Set] Is Nothing, -1, [Set].Channel.Sets.IndexOf([Set])))
            X.SetAttribute("Value", Value)
            X.SetAttribute("Tag", Tag)
        End Sub

        Friend Overrides Sub ReadXml(ByVal X As XmlElement)
            MyBase.ReadXml(X)
            _Ref = X.GetAttribute("DataItem") & "|" & X.GetAttribute("Set")
            Value = X.GetAttribute("Value")
            Tag = X.GetAttribute("Tag")
        End Sub

        Friend Overrides Sub Resolve()
            Dim P() As String = _Ref.Split("|"c)
            If P.Length < 4 Then Exit Sub
            Try
                Dim C As A429.TxChannel = HW.A429_TxChannels(CInt(P(0)) - 1)
                DataItem = C.Labels(CInt(P(1))).DataItems(CInt(P(2)))
                If CInt(P(3)) >= 0 Then [Set] = C.Sets(CInt(P(3)))
            Catch ex As ArgumentOutOfRangeException
            End Try
        End Sub

        Public Overrides Function ToString() As String
            Return "Set " & CStr(If(DataItem Is Nothing, "", DataItem.Name)) & " = " & Value & " in " & CStr(If([Set] Is Nothing, "the active set", [Set].Name))
        End Function

    End Class

End Namespace
