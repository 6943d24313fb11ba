Option Strict On
Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms

Namespace Display

    ''' <summary>IEditPage interface - used when editing a page</summary>
    Public Interface IEditPage

        ' SnapToGrid - snap controls to the grid
        Property SnapToGrid() As Boolean

        ' GridSize - size of the grid
        Property GridSize() As Byte

        ''' <summary>
        ''' Current scroll offset of the page while it is being edited.
        ''' </summary>
        ReadOnly Property AutoScrollPosition() As Point

        ReadOnly Property Canvas() As Control

        ''' <summary>
        ''' Form that hosts the page being edited.
        ''' </summary>
        ReadOnly Property Form() As Form

    End Interface

End Namespace
