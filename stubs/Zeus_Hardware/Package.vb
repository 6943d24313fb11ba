''' <summary>The package: the user's definition of channels, sets, pages and functions, kept in a
''' package file.</summary>
Public Class Package

    Private ReadOnly _HW As HW

    Friend Sub New(ByVal Owner As HW)
        _HW = Owner
    End Sub

    ''' <summary>The package name; empty until a package is loaded or made.</summary>
    Public Name As String = ""

End Class
