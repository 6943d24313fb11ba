Option Strict On
Option Explicit On 

Imports System.Windows.Forms

''' <summary>IAction interface - This is used to return the Control to be used with the PageItem actions</summary>
Public Interface IAction

    ''' <summary>Get Control</summary>
    ''' <returns>Control</returns>
    ReadOnly Property Control() As Control


    ''' <summary>Save action</summary>
    ''' <returns>True (if saved ok)</returns>
    Function Save() As Boolean

End Interface
