Option Strict On
Option Explicit On 

Imports System

Namespace Display

    ''' <summary>Defines display format for numbers</summary>
    Public Enum DISPLAY_FORMAT

        ''' <summary>Unsigned Decimal</summary>
        DEC

        ''' <summary>HEX</summary>
        HEX

        ''' <summary>Binary</summary>
        BIN

    End Enum

    ''' <summary>Page Edit Mode</summary>
    Public Enum PAGEEDIT_MODE

        ''' <summary>Design</summary>
        DESIGN

        ''' <summary>Run</summary>
        RUN

    End Enum

    ''' <summary>Text Size</summary>
    Public Enum TEXT_SIZE

        ''' <summary>Normal</summary>
        NORMAL

        ''' <summary>Large</summary>
        LARGE

        ''' <summary>Extra Large</summary>
        EXTRA_LARGE

    End Enum

    ''' <summary>Page View Types</summary>
    Public Enum VIEW_TYPE

        ''' <summary>Instrument</summary>
        INSTRUMENT

        ''' <summary>Table</summary>
        TABLE

    End Enum

End Namespace

Namespace Display.Controls

    ''' <summary>Resize Types</summary>
    Public Enum RESIZE_TYPE

        ''' <summary>Both</summary>
        BOTH

        ''' <summary>Horizontal</summary>
        HORIZONTAL

        ''' <summary>Vertical</summary>
        VERTICAL

        ''' <summary>None</summary>
        NONE

    End Enum

End Namespace
