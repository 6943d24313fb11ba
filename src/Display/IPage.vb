Option Strict On
Option Explicit On

Imports System.Windows.Forms

Namespace Display

    ''' <summary>
    ''' Contract for a page of display controls. Base controls subscribe to PageEditModeChanged in
    ''' Initialise and read EditMode whenever they paint or take input.
    ''' </summary>
    Public Interface IPage
        'This is called when data message has changed
        Event SelectedMessageChanged(ByRef Message As Zeus_Hardware.IMessage, ByRef DataBusElement As Object)

        'This is called when raising a  BaseFormClosingEventHandler
        Event BaseFormClosing(ByRef Page As IPage, ByVal e As System.ComponentModel.CancelEventArgs)

        ' This event is triggered whenever the ViewType (TabControl) is changed
        Event ViewChanged(ByRef Page As IPage, ByVal View As VIEW_TYPE)

        ''' <summary>
        ''' Each event passes the page as well, so one handler can serve several pages.
        ''' </summary>
        Event DockedChanged(ByRef Page As IPage, ByVal Docked As Boolean)

        Event FullScreenChanged(ByRef Page As IPage, ByVal FullScreen As Boolean)

        ''' <summary>
        ''' Base.Initialise attaches a handler here. Each Base control then resets its cursor,
        ''' Visible and Enabled from the new mode, so raise it after EditMode holds the new value.
        ''' </summary>
        Event PageEditModeChanged(ByRef Page As IPage, ByVal EditMode As PAGEEDIT_MODE)

        Event KeyDown(ByRef Page As IPage, ByVal e As System.Windows.Forms.KeyEventArgs)

        'This is called when RefreshMessages have changed
        Event RefreshMessagesChanged(ByRef Page As IPage, ByRef a As ArrayList)


        ' ID - Read Only - indentifier assigned to a page
        ReadOnly Property ID() As String

        ' ID - Returns true or false if the PageClosing is pending
        ReadOnly Property PageClosing() As Boolean

        'This is used designating the BindData() has complete initial loading
        ReadOnly Property Loading() As Boolean

        ' EditMode - DESIGN or RUN
        Property EditMode() As PAGEEDIT_MODE

        Property FullScreen() As Boolean

        Property Docked() As Boolean

        ' ViewType - Table view or Instrument view
        Property View() As VIEW_TYPE

        'DisplayFormat - DEC, HEX, Binary etc..
        Property DisplayFormat() As DISPLAY_FORMAT

        'TableTextSize - Normal or larger
        Property TableTextSize() As TEXT_SIZE

        ' Initialise - Initialise the page
        Function Initialise(ByRef HW As Zeus_Hardware.HW, ByRef Parent As System.Windows.Forms.Form, ByVal ID As String, ByVal DisplayFormat As DISPLAY_FORMAT, ByVal ViewType As VIEW_TYPE, ByVal TableTextSize As TEXT_SIZE) As Boolean

        ' RefreshPage - Refresh the page by setting all PageItems with the HW message data
        Sub RefreshPage()

        ' ClearPage - CLearPage data. Reset to offset / offline values
        Sub ClearPage()

        ' Close - Close page - save position to file 
        Sub Close()

        ' Show - Show the Page Form
        Sub Show()

        ' TestStarted - A test has started
        Sub TestStarted()

        'TestStopped - A test has stopped
        Sub TestStopped()

        ' GetRefreshMessages - Returns a list of Refresh Messages
        Function GetRefreshMessages() As ArrayList


    End Interface

End Namespace
