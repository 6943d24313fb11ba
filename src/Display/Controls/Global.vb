' Computes a faded color by moving each RGB channel of ForeColor one fifth of the way toward
' BackColor, then brightening every channel by Offset with a ceiling of 255. The red, green and
' blue steps are identical and independent, and alpha is not carried over, so the result is always
' fully opaque.
Namespace Display.Controls

  Friend Module [Global]

    Public Function FadeColor(ByVal ForeColor As Color, ByVal BackColor As Color, Optional ByVal Offset As Byte = 1) As Color
      Dim StepFactor As Integer = 5
      Dim R, G, B As Integer
      Dim BackColorR, BackColorG, BackColorB As Byte

      'Red gradient
      BackColorR = BackColor.R
      ' The branch on direction keeps the Byte subtraction non-negative. For example, fore 0 and
      ' back 255 give 0 + 51 = 51; fore 200 and back 100 give 200 - 20 = 180.
      If BackColorR > ForeColor.R Then
        R = ForeColor.R + ((BackColor.R - ForeColor.R) / StepFactor)
      ElseIf BackColorR < ForeColor.R Then
        R = ForeColor.R - ((ForeColor.R - BackColor.R) / StepFactor)
      ElseIf BackColorR = ForeColor.R Then
        ' Equal channels need no step, so the shared value is kept as is.
        R = BackColor.R
      End If

      'Green gradient
      BackColorG = BackColor.G
      If BackColorG > ForeColor.G Then
        G = ForeColor.G + ((BackColor.G - ForeColor.G) / StepFactor)
      ElseIf BackColorG < ForeColor.G Then
        G = ForeColor.G - ((ForeColor.G - BackColor.G) / StepFactor)
      ElseIf BackColorG = ForeColor.G Then
        G = BackColor.G
      End If

      'Blue gradient
      BackColorB = BackColor.B
      If BackColorB > ForeColor.B Then
        B = ForeColor.B + ((BackColor.B - ForeColor.B) / StepFactor)
      ElseIf BackColorB < ForeColor.B Then
        B = ForeColor.B - ((ForeColor.B - BackColor.B) / StepFactor)
      ElseIf BackColorB = ForeColor.B Then
        B = BackColor.B
      End If

      'Apply the increase offset to each RGB value
      If R + Offset <= 255 Then
        R = R + Offset
      Else
        R = 255
      End If
      If G + Offset <= 255 Then
        G = G + Offset
      Else
        G = 255
      End If
      If B + Offset <= 255 Then
        B = B + Offset
      Else
        B = 255
      End If

      'Return the new color constructed with the calculated pixel components
      Return Color.FromArgb(R, G, B)

    End Function

  End Module

End Namespace
