' Converts integers to binary, hex and decimal-from-octal text, and formats durations and byte
' counts for display. The Library class and the Main module each carry their own ToBinary, ToHex
' and OctalToDecimal with the same algorithms. Only the Library copy of ToHex truncates a padded
' result. Main adds keystroke filtering and range validation for text inputs, plus shared display
' strings.
Option Strict Off
Option Explicit On 

Public Class Library

    '
    ' Binary will be returned 4 bits per segment. Set Format to false to disable this.
    '
    Public Shared Function ToBinary(ByVal pValue As Object, Optional ByVal Pad As Integer = 0, Optional ByVal Format As Boolean = True) As String
        Dim i As Integer, Value As Long, mPowerValue As Long, s As String = ""

        On Error GoTo HandleErrors

        Value = Convert.ToInt64(pValue)

        ' Starts at 2^62, the highest power of two that is positive in a Long. A negative Value
        ' never passes the subtraction test, so it produces no digits.
        mPowerValue = 4611686018427387904
        Do While mPowerValue > 0
            If (Value - mPowerValue) >= 0 Then
                Value = Value - mPowerValue
                s &= "1"
            Else
                ' Once s holds a "1", Val(s) is positive, so leading zeros are suppressed. Zero
                ' input therefore yields an empty string unless Pad adds zeros. Example: 5 gives
                ' "1" at 4, "10" at 2, then "101".
                If Val(s) > 0 Then s &= "0"
            End If
            ' The Double result is stored back into a Long. 1/2 rounds to 0, which ends the loop
            ' after the units bit.
            mPowerValue = mPowerValue / 2
        Loop

        If Pad > s.Length Then
            For i = 1 To Pad - s.Length
                s = "0" & s
            Next
        End If

        If Format = True Then
            ' Inserts run from the right at descending indexes, so earlier positions are not
            ' shifted and grouping aligns to the least significant bit. With Pad 8, "00000101"
            ' becomes "0000 0101" after Trim. Text of four or fewer characters gets no space.
            For i = s.Length - 4 To 0 Step -4
                s = s.Insert(i, " ")
            Next
        End If

        Return s.Trim()

HandleErrors:
        ' Any conversion failure, such as non-numeric input or a value outside Long, ends here.
        Return "0"

    End Function

    Public Shared Function ToHex(ByVal Value As Object, Optional ByVal Pad As Integer = 0, Optional ByVal Format As Boolean = True) As String
        On Error GoTo HandleErrors

        Dim i As Integer, VValue As Long, s As String

        VValue = Convert.ToInt64(Value)

        ' Hex of a negative Long gives its 16-digit two's-complement form.
        s = Hex(VValue)
        If Pad > s.Length Then
            For i = 1 To Pad - s.Length
                s = "0" & s
            Next
        End If

        ' Keeps only the last Pad digits. Pad 2 turns "1ABC" into "BC".
        If Pad > 0 AndAlso s.Length > Pad Then
            s = Mid(s, s.Length - Pad + 1)
        End If

        If Format = True Then
            ' Groups by byte from the right. "1ABC" becomes "1A BC", and odd-length "ABC" becomes
            ' "A BC".
            For i = s.Length - 2 To 0 Step -2
                s = s.Insert(i, " ")
            Next
        End If

        Return s.Trim()

HandleErrors:
        Return "0"

    End Function

    Public Shared Function OctalToDecimal(ByVal pValue As String) As Integer
        Dim c As Long, Value As Long

        On Error GoTo HandleErrors
        ' Walks from the last character, so c is the power of 8 for each digit. "17" gives 7*1 +
        ' 1*8 = 15. An empty string returns 0.
        For i As Integer = Len(pValue) To 1 Step -1

            ' A character that CInt cannot convert raises an error, and the whole call returns 0.
            Value = Value + (8 ^ c * CInt(Mid(pValue, i, 1)))
            c = c + 1
        Next

        Return Value

HandleErrors:
        Return 0

    End Function

    Public Shared Function ConvertMillisecondsToHMS(ByVal TimeInMilliSeconds As Long) As String
        Dim milliseconds As Long = TimeInMilliSeconds
        Dim mSeconds, sSeconds, mMinutes, sMinutes, hHours As Long

        ' Each step peels off one unit with integer division and keeps the remainder. 3723004 ms
        ' gives 1 h, 2 min, 3 s, 4 ms, shown as "01:02:03.004".
        hHours = milliseconds \ 3600000
        milliseconds = milliseconds Mod 3600000
        mMinutes = milliseconds \ 60000
        milliseconds = milliseconds Mod 60000
        sSeconds = milliseconds \ 1000
        mSeconds = milliseconds Mod 1000

        ' The "00" format sets a minimum width, so 100 hours or more prints all digits.
        Dim hr As String = Format(hHours, "00")
        Dim min As String = Format(mMinutes, "00")
        Dim sec As String = Format(sSeconds, "00")
        Dim msec As String = Format(mSeconds, "000")
        Dim outTime As String
        outTime = hr + ":" + min + ":" + sec + "." + msec
        Return outTime
    End Function

End Class

#Region "Functions"

    Friend Module Main

#Region "Main Declaractions"

        '#############################
        '#     Main Declarations     #
        '#############################
        Public _CompanyName As String = "Raldemex Ltd."
        Public _ProductName As String = "ZEUS"
        Public _ProductRangeName As String = "for Windows"
        Public _ProductStrapLine As String = "Advanced Data Bus Analysis Software"
        Public _Copyright As String = "Copyright© Raldemex Ltd. 2003-2009. All rights reserved."
        Public _BuildFileName As String = "Zeus.txt"

#End Region

        ''' <summary>
        ''' Returns True for a character that is refused and False otherwise. Digits and backspace
        ''' (code 8) always return False.
        ''' </summary>
        Public Function LimitEntry(ByVal Text As String, ByVal KeyChar As Char, ByVal NoDecimal As Boolean, ByVal NoNegative As Boolean) As Boolean

            If KeyChar = "-" Then
                If NoNegative = True Then
                    LimitEntry = True
                Else
                    '
                    ' Do not allow more than one "-" to be entered and no other characters before the
                    ' negative.
                    '
                    If InStr(Text, "-") <> 0 Or Trim(Text) <> "" Then
                        LimitEntry = True
                    End If
                End If
            ElseIf KeyChar = "." Then
                '
                ' Only allow one decimal.
                '
                If NoDecimal = True Then
                    LimitEntry = True
                ElseIf InStr(Text, ".") <> 0 Then
                    LimitEntry = True
                End If
            ElseIf (Asc(KeyChar) < 48 Or Asc(KeyChar) > 57) And Asc(KeyChar) <> 8 Then
                LimitEntry = True
            End If

        End Function

        ''' <summary>
        ''' sender is late-bound and needs a Text property. The result is True when the value is
        ''' rejected, otherwise Nothing.
        ''' </summary>
        Public Function NotWithinRange(ByVal sender As Object, ByVal FieldName As String, ByVal Min As Decimal, ByVal Max As Decimal, ByVal DefaultValue As Decimal)

            ' An empty field is filled with DefaultValue before validation, so it passes when the
            ' default lies within range.
            If sender.Text = "" Then
                sender.Text = DefaultValue
            End If

            ' Both bounds are inclusive. Only a non-numeric or out-of-range value sets the result to True.
            If Not IsNumeric(sender.Text) OrElse (sender.Text > Max Or sender.Text < Min) Then
                MsgBox("The value for " & FieldName & " must be between " & Min & " and " & Max & ".", vbExclamation, "Invalid Value")
                sender.Text = DefaultValue
                NotWithinRange = True
                Exit Function
            End If

        End Function

        Public Function FormatSize(ByVal Size As Long) As String

            ' Uses units of 1000, and Int truncates. 1500 gives "1 KB", and 2500000 gives "2 MB".
            If Size < 1000 Then
                Return Size & " bytes"
            ElseIf Size < 1000000 Then
                Return Int(Size / 1000) & " KB"
            Else
                Return Int(Size / 1000000) & " MB"
            End If

        End Function

        '
        ' Binary will be returned 4 bits per segment. Set Format to false to disable this.
        '
        Public Function ToBinary(ByVal pValue As Object, Optional ByVal Pad As Integer = 0, Optional ByVal Format As Boolean = True) As String
            Dim i As Integer, Value As Long, mPowerValue As Long, s As String = ""

            On Error GoTo HandleErrors

            Value = Convert.ToInt64(pValue)

            mPowerValue = 4611686018427387904
            Do While mPowerValue > 0
                If (Value - mPowerValue) >= 0 Then
                    Value = Value - mPowerValue
                    s &= "1"
                Else
                    If Val(s) > 0 Then s &= "0"
                End If
                mPowerValue = mPowerValue / 2
            Loop

            If Pad > s.Length Then
                For i = 1 To Pad - s.Length
                    s = "0" & s
                Next
            End If

            If Format = True Then
                For i = s.Length - 4 To 0 Step -4
                    s = s.Insert(i, " ")
                Next
            End If

            Return s.Trim()

HandleErrors:
            Return "0"

        End Function

        ''' <summary>
        ''' Unlike the Library version, this one never truncates to Pad, so longer values keep all
        ''' their digits.
        ''' </summary>
        Public Function ToHex(ByVal Value As Object, Optional ByVal Pad As Integer = 0, Optional ByVal Format As Boolean = True) As String
            On Error GoTo HandleErrors

            Dim i As Integer, VValue As Long, s As String

            VValue = Convert.ToInt64(Value)

            s = Hex(VValue)
            If Pad > s.Length Then
                For i = 1 To Pad - s.Length
                    s = "0" & s
                Next
            End If

            If Format = True Then
                For i = s.Length - 2 To 0 Step -2
                    s = s.Insert(i, " ")
                Next
            End If

            Return s.Trim()

HandleErrors:
            Return "0"

        End Function

        Public Function OctalToDecimal(ByVal pValue As String) As Integer
            Dim c As Long, Value As Long

            On Error GoTo HandleErrors
            For i As Integer = Len(pValue) To 1 Step -1

                Value = Value + (8 ^ c * CInt(Mid(pValue, i, 1)))
                c = c + 1
            Next

            Return Value

HandleErrors:
            Return 0

        End Function

    End Module

#End Region
