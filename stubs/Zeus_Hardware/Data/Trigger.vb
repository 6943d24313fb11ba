' Part of the stand-in for the missing Zeus_Hardware assembly: a data item's triggers.
Namespace Data

    ''' <summary>An event marker a data item raises when its value compares true with the trigger's
    ''' value; Text is the marker's description.</summary>
    Public Class Trigger

        ''' <summary>0 =, 1 !=, 2 >=, 3 <=, 4 >, 5 &lt;.</summary>
        Public Enum FORMAT_COMPARITOR
            EQUAL_TO
            NOT_EQUAL
            GREATER_THAN_OR_EQUAL_TO
            LESS_THAN_OR_EQUAL_TO
            GREATER_THAN
            LESS_THAN
        End Enum

        Public ReadOnly DataItem As Object
        Public Comparitor As FORMAT_COMPARITOR
        Public ComparitorValue As Double
        Public Text As String

        Public Sub New(ByVal DataItem As Object, ByVal Comparitor As FORMAT_COMPARITOR, ByVal Value As Double, ByVal Text As String)
            Me.DataItem = DataItem
            Me.Comparitor = Comparitor
            ComparitorValue = Value
            Me.Text = Text
        End Sub

    End Class

End Namespace
