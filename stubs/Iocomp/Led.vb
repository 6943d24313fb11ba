' Stand-in for the commercial Iocomp instrumentation Led, with only the members that the
' project's Display/Controls/LED.vb calls. It is not the vendor's control: it draws itself with
' GDI+ - the rectangle, ellipse or diamond in the active or inactive colour inside a raised or
' sunken bezel, with the indicator text over it - and blinks while BlinkerEnabled and on.

Imports System.Drawing.Drawing2D
Imports Iocomp.Classes
Imports Iocomp.Types

Namespace Types
    Public Enum BezelStyle
        NONE = 0
        RAISED = 1
        SUNKEN = 2
    End Enum

    Public Enum LedStyle
        RECTANGLE = 0
        ELLIPSE = 1
        DIAMOND = 2
    End Enum
End Namespace

Namespace Classes
    Public Class ValueBooleanEventArgs
        Inherits EventArgs

        Public ReadOnly ValueNew As Boolean

        Public Sub New(ByVal ValueNew As Boolean)
            Me.ValueNew = ValueNew
        End Sub
    End Class

    ''' <summary>The Led's on/off value; a change raises the Led's ValueChanged.</summary>
    Public Class ValueBoolean
        Private ReadOnly _Owner As Instrumentation.Standard.Led
        Private _Value As Boolean

        Friend Sub New(ByVal Owner As Instrumentation.Standard.Led)
            _Owner = Owner
        End Sub

        Public Property AsBoolean As Boolean
            Get
                Return _Value
            End Get
            Set(ByVal Value As Boolean)
                If Value = _Value Then Return
                _Value = Value
                _Owner.OnValueChanged(New ValueBooleanEventArgs(Value))
            End Set
        End Property
    End Class

    Public Class LedBezel
        Public Color As Color = Color.Gray
        Public Style As BezelStyle = BezelStyle.RAISED
        Public Thickness As Integer = 3
    End Class

    ''' <summary>With ColorInactiveAuto the off colour is a darker ColorActive, not ColorInactive.</summary>
    Public Class LedIndicator
        Public Text As String = ""
        Public ReadOnly Bezel As New LedBezel
        Public Style As LedStyle = LedStyle.ELLIPSE
        Public ColorActive As Color = Color.Lime
        Public ColorInactive As Color = Color.DarkGreen
        Public ColorInactiveAuto As Boolean = True
        Public TextColorActive As Color = Color.Black
        Public TextColorInactive As Color = Color.Black
    End Class
End Namespace

Namespace Instrumentation.Standard
    Public Class Led
        Inherits Control

        Public ReadOnly Indicator As New LedIndicator
        Public ReadOnly Value As ValueBoolean

        Public Event ValueChanged(ByVal sender As Object, ByVal e As ValueBooleanEventArgs)

        Private WithEvents _Blinker As New Timer With {.Interval = 500}
        Private _BlinkOff As Boolean

        Public Sub New()
            Value = New ValueBoolean(Me)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        ''' <summary>While enabled, an Led that is on goes off and on again every half second.</summary>
        Public Property BlinkerEnabled As Boolean
            Get
                Return _Blinker.Enabled
            End Get
            Set(ByVal Value As Boolean)
                _Blinker.Enabled = Value
                _BlinkOff = False
                Invalidate()
            End Set
        End Property

        Friend Sub OnValueChanged(ByVal e As ValueBooleanEventArgs)
            Invalidate()
            RaiseEvent ValueChanged(Me, e)
        End Sub

        Private Sub Blinker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _Blinker.Tick
            _BlinkOff = Value.AsBoolean AndAlso Not _BlinkOff
            Invalidate()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _Blinker.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim Lit As Boolean = Value.AsBoolean AndAlso Not _BlinkOff
            Dim Box As New Rectangle(0, 0, Width - 1, Height - 1)

            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            With Indicator
                If .Bezel.Style <> BezelStyle.NONE AndAlso .Bezel.Thickness > 0 AndAlso Box.Width > 0 AndAlso Box.Height > 0 Then
                    ' Light from the top left: a raised bezel is lit there, a sunken one shaded.
                    Dim Light As Color = ControlPaint.Light(.Bezel.Color), Dark As Color = ControlPaint.Dark(.Bezel.Color)
                    Using Path As GraphicsPath = Outline(Box), Brush As New LinearGradientBrush(Box, If(.Bezel.Style = BezelStyle.RAISED, Light, Dark), If(.Bezel.Style = BezelStyle.RAISED, Dark, Light), 45)
                        e.Graphics.FillPath(Brush, Path)
                    End Using
                    Box.Inflate(-.Bezel.Thickness, -.Bezel.Thickness)
                End If
                If Box.Width > 0 AndAlso Box.Height > 0 Then
                    Using Path As GraphicsPath = Outline(Box), Brush As New SolidBrush(If(Lit, .ColorActive, If(.ColorInactiveAuto, ControlPaint.Dark(.ColorActive), .ColorInactive)))
                        e.Graphics.FillPath(Brush, Path)
                    End Using
                End If
                Using Brush As New SolidBrush(If(Lit, .TextColorActive, .TextColorInactive)), Format As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    e.Graphics.DrawString(.Text, Font, Brush, ClientRectangle, Format)
                End Using
            End With
            ' The Paint event comes last, so what its handlers draw stands on top.
            MyBase.OnPaint(e)
        End Sub

        Private Function Outline(ByVal Box As Rectangle) As GraphicsPath
            Dim Path As New GraphicsPath
            Select Case Indicator.Style
                Case LedStyle.RECTANGLE
                    Path.AddRectangle(Box)
                Case LedStyle.DIAMOND
                    Dim MidX As Integer = Box.Left + Box.Width \ 2, MidY As Integer = Box.Top + Box.Height \ 2
                    Path.AddPolygon({New Point(MidX, Box.Top), New Point(Box.Right, MidY), New Point(MidX, Box.Bottom), New Point(Box.Left, MidY)})
                Case Else
                    Path.AddEllipse(Box)
            End Select
            Return Path
        End Function
    End Class
End Namespace
