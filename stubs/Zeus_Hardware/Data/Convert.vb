' Part of the stand-in for the missing Zeus_Hardware assembly: the encodings of every conversion type.
Imports System.Globalization

Namespace Data

    ''' <summary>Converts between a data item's value and its bit field in a word of up to 32 bits
    ''' (an ARINC 429 word, a 12-bit ARINC 717 word, a 16-bit or double 1553 word). Bits count from
    ''' 1, the least significant; the field runs from MSB_Pos down over Length bits, and a sign bit,
    ''' when there is one, sits at Sign_Pos (0 = none; the signed binary types then use the bit above
    ''' the MSB). Callers set the shared settings, then call GetRange, Decode or Encode.</summary>
    Public Class Convert

        Public Shared MSB_Pos As Integer
        Public Shared Length As Integer
        ''' <summary>The value of the field's most significant bit (binary types).</summary>
        Public Shared MSB_Weight As Double
        ''' <summary>Decimal places shown.</summary>
        Public Shared Precision As Integer
        Public Shared Positive As String = ""
        Public Shared Negative As String = ""
        ''' <summary>The names of the values 0, 1, 2... separated by ";".</summary>
        Public Shared Enum_Text As String = ""
        Public Shared Sign_Pos As Integer

        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        ''' <summary>The printable limits of the value; 0 when the settings are valid.</summary>
        Public Shared Function GetRange(ByVal Type As CONVERSION_TYPE, ByRef Min As String, ByRef Max As String) As Integer
            If Not Valid() Then Return 1
            Dim Top As Long = 1L << Length
            Dim Lo, Hi, Lsb As Double
            Dim W() As Integer = Nothing, Pattern As String = Nothing, GroupMax() As Integer = Nothing
            If Scaled(Type, Lo, Hi, Lsb) Then
                Min = Number(Type, Lo) : Max = Number(Type, Hi)
            ElseIf Layout(Type, W, Pattern, GroupMax) Then
                Dim Zero(W.Length - 1) As Integer
                Min = Compose(Type, W, Pattern, Zero) : Max = Compose(Type, W, Pattern, GroupMax)
            Else
                Select Case Type
                    Case CONVERSION_TYPE.BCD_NOSIGN, CONVERSION_TYPE.BCD_SSM
                        Max = BcdMax()
                        Min = If(Type = CONVERSION_TYPE.BCD_SSM, If(Negative = "", "-", Negative) & Max, "0")
                    Case CONVERSION_TYPE.HEX
                        Min = "0" : Max = Hex(Top - 1)
                    Case CONVERSION_TYPE.RAW_BINARY
                        Min = "0" : Max = New String("1"c, Length)
                    Case Else
                        Min = "0" : Max = CStr(Top - 1)
                End Select
            End If
            Return 0
        End Function

        ''' <summary>The display text of the field in Raw; 0 when the settings are valid.</summary>
        Public Shared Function Decode(ByVal Type As CONVERSION_TYPE, ByRef Output As String, ByVal Raw As Long) As Integer
            Output = ""
            If Not Valid() Then Return 1
            Raw = Raw And &HFFFFFFFFL
            Dim Top As Long = 1L << Length
            Dim N As Long = (Raw >> (MSB_Pos - Length)) And (Top - 1)
            Dim Lo, Hi, Lsb As Double
            Dim W() As Integer = Nothing, Pattern As String = Nothing, GroupMax() As Integer = Nothing
            If Scaled(Type, Lo, Hi, Lsb) Then
                Dim V As Double
                Select Case Type
                    Case CONVERSION_TYPE.BINARY_TWOS_COMPLEMENT
                        V = N * Lsb - If(Bit(Raw, SignBit), Top * Lsb, 0)
                    Case CONVERSION_TYPE.BINARY_SIGNED
                        V = If(Bit(Raw, SignBit), -N * Lsb, N * Lsb)
                    Case CONVERSION_TYPE.LAT_SIGN, CONVERSION_TYPE.LONG_SIGN
                        V = If(N >= Top \ 2, N - Top, N) * Lsb
                    Case CONVERSION_TYPE.HEADING
                        V = N - 100
                    Case Else
                        V = N * Lsb
                End Select
                Output = Number(Type, V)
            ElseIf Layout(Type, W, Pattern, GroupMax) Then
                Dim Values(W.Length - 1) As Integer
                Dim Shift As Integer = Length
                For I As Integer = 0 To W.Length - 1
                    Shift -= W(I)
                    Values(I) = CInt((N >> Shift) And ((1L << W(I)) - 1))
                Next
                Output = Compose(Type, W, Pattern, Values)
            Else
                Select Case Type
                    Case CONVERSION_TYPE.BCD_NOSIGN, CONVERSION_TYPE.BCD_SSM
                        Output = Hex(N)
                        If Type = CONVERSION_TYPE.BCD_SSM Then Output = If(BcdMinus(Raw), If(Negative = "", "-", Negative), Positive) & Output
                    Case CONVERSION_TYPE.DISCRETE, CONVERSION_TYPE.ENUMERATED_LIST
                        Dim Names() As String = Enum_Text.Split(";"c)
                        Output = If(N < Names.Length AndAlso Names(CInt(N)) <> "", Names(CInt(N)), CStr(N))
                    Case CONVERSION_TYPE.HEX
                        Output = Hex(N).PadLeft((Length + 3) \ 4, "0"c)
                    Case CONVERSION_TYPE.RAW_BINARY
                        Output = System.Convert.ToString(N, 2).PadLeft(Length, "0"c)
                    Case Else
                        Output = CStr(N)
                End Select
            End If
            Return 0
        End Function

        ''' <summary>Puts Value into its field in Raw, the other bits kept. 0 when done; 1 when the
        ''' value is out of range, 2 when it is not a value of this type, 3 when the settings are
        ''' invalid. Raw is left as it was unless the result is 0.</summary>
        Public Shared Function Encode(ByVal Type As CONVERSION_TYPE, ByVal Value As String, ByRef Raw As UInt32) As Integer
            If Not Valid() Then Return 3
            Dim Top As Long = 1L << Length
            Dim N As Long, Sign As Integer = -1
            Dim Lo, Hi, Lsb As Double
            Dim W() As Integer = Nothing, Pattern As String = Nothing, GroupMax() As Integer = Nothing
            Value = If(Value, "").Trim
            If Scaled(Type, Lo, Hi, Lsb) Then
                Dim V As Double
                If Not Parse(Type, Value, V) Then Return 2
                Dim M As Long = CLng(Math.Round(If(Type = CONVERSION_TYPE.HEADING, V + 100, V / Lsb)))
                Select Case Type
                    Case CONVERSION_TYPE.BINARY_TWOS_COMPLEMENT
                        If M < 0 And SignBit = 0 Then Return 1
                        Sign = If(M < 0, 1, 0)
                        N = If(M < 0, M + Top, M)
                    Case CONVERSION_TYPE.BINARY_SIGNED
                        If M < 0 And SignBit = 0 Then Return 1
                        Sign = If(M < 0, 1, 0)
                        N = Math.Abs(M)
                    Case CONVERSION_TYPE.LAT_SIGN, CONVERSION_TYPE.LONG_SIGN
                        If M < -(Top \ 2) OrElse M >= Top \ 2 Then Return 1
                        N = If(M < 0, M + Top, M)
                    Case Else
                        N = M
                End Select
            ElseIf Layout(Type, W, Pattern, GroupMax) Then
                Dim Digits As String = ""
                For Each C As Char In Value
                    If Char.IsDigit(C) Then Digits &= C
                Next
                If Digits.Length <> CountOf(Pattern) Then Return 2
                Dim Pos As Integer = 0
                For I As Integer = 0 To W.Length - 1
                    Dim Size As Integer = If(Type = CONVERSION_TYPE.BINARY_TIME, 2, 1)
                    Dim G As Integer = CInt(Digits.Substring(Pos, Size))
                    Pos += Size
                    If G > GroupMax(I) Then Return 1
                    N = (N << W(I)) Or G
                Next
            Else
                Select Case Type
                    Case CONVERSION_TYPE.BCD_NOSIGN, CONVERSION_TYPE.BCD_SSM
                        If Type = CONVERSION_TYPE.BCD_SSM Then
                            Dim Minus As String = If(Negative = "", "-", Negative)
                            Sign = 0
                            If Value.StartsWith(Minus, StringComparison.OrdinalIgnoreCase) Then
                                Sign = 1 : Value = Value.Substring(Minus.Length).Trim
                            ElseIf Positive <> "" AndAlso Value.StartsWith(Positive, StringComparison.OrdinalIgnoreCase) Then
                                Value = Value.Substring(Positive.Length).Trim
                            End If
                        End If
                        If Value = "" OrElse Not Value.Trim("0123456789".ToCharArray) = "" Then Return 2
                        If Value.TrimStart("0"c).Length > (Length + 3) \ 4 Then Return 1
                        N = System.Convert.ToInt64("0" & Value.TrimStart("0"c), 16)
                        If N > System.Convert.ToInt64(BcdMax(), 16) Then Return 1
                    Case CONVERSION_TYPE.DISCRETE, CONVERSION_TYPE.ENUMERATED_LIST
                        Dim Names As New List(Of String)(Enum_Text.Split(";"c))
                        N = Names.FindIndex(Function(S) S <> "" AndAlso String.Compare(S.Trim, Value, True) = 0)
                        If N < 0 AndAlso Not Long.TryParse(Value, NumberStyles.None, Inv, N) Then Return 2
                    Case CONVERSION_TYPE.HEX
                        If Not Long.TryParse(Value, NumberStyles.AllowHexSpecifier, Inv, N) Then Return If(Value.Length > 16, 1, 2)
                    Case CONVERSION_TYPE.RAW_BINARY
                        If Value = "" OrElse Value.Trim("01".ToCharArray) <> "" Then Return 2
                        If Value.TrimStart("0"c).Length > Length Then Return 1
                        N = System.Convert.ToInt64(Value.TrimStart("0"c).PadLeft(1, "0"c), 2)
                    Case Else
                        If Not Long.TryParse(Value, NumberStyles.None, Inv, N) Then Return If(Value.Trim("0123456789".ToCharArray) = "", 1, 2)
                End Select
            End If
            If N < 0 OrElse N >= Top Then Return 1
            Dim Mask As Long = (Top - 1) << (MSB_Pos - Length)
            Dim R As Long = (CLng(Raw) And Not Mask) Or (N << (MSB_Pos - Length))
            If Sign >= 0 Then
                If SignBit > 0 And Type <> CONVERSION_TYPE.BCD_SSM Or Sign_Pos > 0 Then
                    R = (R And Not (1L << (SignBit - 1))) Or (CLng(Sign) << (SignBit - 1))
                ElseIf Type = CONVERSION_TYPE.BCD_SSM And MSB_Pos <= 29 Then
                    R = (R And Not &H60000000L) Or If(Sign = 1, &H60000000L, 0)
                End If
            End If
            Raw = CUInt(R And &HFFFFFFFFL)
            Return 0
        End Function

        Private Shared Function Valid() As Boolean
            Return Length >= 1 AndAlso MSB_Pos <= 32 AndAlso MSB_Pos - Length >= 0 AndAlso Sign_Pos >= 0 AndAlso Sign_Pos <= 32
        End Function

        ''' <summary>The sign bit of the signed binary types: Sign_Pos, or with none set the bit
        ''' above the MSB (0 when the MSB is bit 32).</summary>
        Private Shared ReadOnly Property SignBit() As Integer
            Get
                If Sign_Pos > 0 Then Return Sign_Pos
                Return If(MSB_Pos < 32, MSB_Pos + 1, 0)
            End Get
        End Property

        Private Shared Function Bit(ByVal Raw As Long, ByVal Pos As Integer) As Boolean
            Return Pos > 0 AndAlso ((Raw >> (Pos - 1)) And 1L) = 1
        End Function

        ''' <summary>A BCD_SSM value is negative when its sign bit is set or, with no sign bit in
        ''' an ARINC 429 word, when the SSM (bits 30-31) is 11 (Minus).</summary>
        Private Shared Function BcdMinus(ByVal Raw As Long) As Boolean
            If Sign_Pos > 0 Then Return Bit(Raw, Sign_Pos)
            Return MSB_Pos <= 29 AndAlso ((Raw >> 29) And 3L) = 3
        End Function

        ''' <summary>The largest BCD field as hex digits: 9s, the top digit limited by its bits.</summary>
        Private Shared Function BcdMax() As String
            Dim TopBits As Integer = Length - 4 * ((Length - 1) \ 4)
            Return CStr(Math.Min(9, (1 << TopBits) - 1)) & New String("9"c, (Length - 1) \ 4)
        End Function

        ''' <summary>For the types whose field is a number times its LSB value: the limits and the
        ''' LSB value. The BNR types' MSB is worth MSB_Weight; latitude and longitude are 180 degrees
        ''' over the field's top bit (its sign); "+100" carries the value plus 100.</summary>
        Private Shared Function Scaled(ByVal Type As CONVERSION_TYPE, ByRef Lo As Double, ByRef Hi As Double, ByRef Lsb As Double) As Boolean
            Dim Top As Long = 1L << Length
            Lsb = 1 : Lo = 0 : Hi = Top - 1
            Select Case Type
                Case CONVERSION_TYPE.BINARY_TWOS_COMPLEMENT, CONVERSION_TYPE.BINARY_SIGNED, CONVERSION_TYPE.BINARY_UNSIGNED
                    Lsb = MSB_Weight / (Top \ 2)
                    Hi = (Top - 1) * Lsb
                    If Type <> CONVERSION_TYPE.BINARY_UNSIGNED Then Lo = If(Type = CONVERSION_TYPE.BINARY_SIGNED, -Hi, -Top * Lsb)
                Case CONVERSION_TYPE.LAT_SIGN, CONVERSION_TYPE.LONG_SIGN
                    Lsb = 180 / (Top \ 2)
                    Lo = -180 : Hi = (Top \ 2 - 1) * Lsb
                Case CONVERSION_TYPE.INCREMENT_18_BIT, CONVERSION_TYPE.INCREMENT_14_BIT
                    Lsb = If(Type = CONVERSION_TYPE.INCREMENT_18_BIT, 0.05, 0.5)
                    Hi = (Top - 1) * Lsb
                Case CONVERSION_TYPE.HEADING
                    Lo = -100 : Hi = Top - 101
                Case Else
                    Return False
            End Select
            Return True
        End Function

        ''' <summary>The text of a number with the precision and the sign prefixes (N/S, E/W for
        ''' latitude and longitude).</summary>
        Private Shared Function Number(ByVal Type As CONVERSION_TYPE, ByVal V As Double) As String
            Dim Plus As String = Positive, Minus As String = Negative
            If Type = CONVERSION_TYPE.LAT_SIGN Then Plus = "N " : Minus = "S "
            If Type = CONVERSION_TYPE.LONG_SIGN Then Plus = "E " : Minus = "W "
            Dim Text As String = Math.Abs(V).ToString("F" & Math.Max(0, Math.Min(9, Precision)), Inv)
            If V < 0 Then Return If(Minus = "", "-", Minus) & Text
            Return Plus & Text
        End Function

        ''' <summary>Reads a number written as Number writes it, or as plain text.</summary>
        Private Shared Function Parse(ByVal Type As CONVERSION_TYPE, ByVal Text As String, ByRef V As Double) As Boolean
            Dim Plus As String = Positive.Trim, Minus As String = Negative.Trim, Neg As Boolean
            If Type = CONVERSION_TYPE.LAT_SIGN Then Plus = "N" : Minus = "S"
            If Type = CONVERSION_TYPE.LONG_SIGN Then Plus = "E" : Minus = "W"
            If Minus <> "" AndAlso Text.StartsWith(Minus, StringComparison.OrdinalIgnoreCase) Then
                Neg = True : Text = Text.Substring(Minus.Length)
            ElseIf Plus <> "" AndAlso Text.StartsWith(Plus, StringComparison.OrdinalIgnoreCase) Then
                Text = Text.Substring(Plus.Length)
            End If
            If Not Double.TryParse(Text.Trim, NumberStyles.Float, Inv, V) Then Return False
            If Neg Then V = -Math.Abs(V)
            Return True
        End Function

        ''' <summary>The types written as groups of bits, top first: BCD digits, or binary hours,
        ''' minutes and seconds. The top group takes whatever Length leaves.</summary>
        Private Shared Function Layout(ByVal Type As CONVERSION_TYPE, ByRef W() As Integer, ByRef Pattern As String, ByRef GroupMax() As Integer) As Boolean
            Select Case Type
                Case CONVERSION_TYPE.BCD_TIME
                    W = New Integer() {2, 4, 3, 4, 4} : Pattern = "##:##.#"
                Case CONVERSION_TYPE.BCD_DATE
                    W = New Integer() {2, 4, 1, 4, 4, 4} : Pattern = "##/##/##"
                Case CONVERSION_TYPE.DATE_LEG
                    W = New Integer() {2, 4, 1, 4, 4} : Pattern = "##/## #"
                Case CONVERSION_TYPE.BINARY_TIME
                    W = New Integer() {5, 6, 6} : Pattern = "##:##:##"
                Case Else
                    Return False
            End Select
            Dim Rest As Integer = 0
            For I As Integer = 1 To W.Length - 1
                Rest += W(I)
            Next
            W(0) = Math.Max(1, Length - Rest)
            ReDim GroupMax(W.Length - 1)
            For I As Integer = 0 To W.Length - 1
                GroupMax(I) = Math.Min(If(Type = CONVERSION_TYPE.BINARY_TIME, New Integer() {23, 59, 59}(I), 9), (1 << W(I)) - 1)
            Next
            Return Length > Rest
        End Function

        Private Shared Function CountOf(ByVal Pattern As String) As Integer
            Return Pattern.Length - Pattern.Replace("#", "").Length
        End Function

        Private Shared Function Compose(ByVal Type As CONVERSION_TYPE, ByVal W() As Integer, ByVal Pattern As String, ByVal Values() As Integer) As String
            Dim Digits As String = ""
            For Each V As Integer In Values
                Digits &= If(Type = CONVERSION_TYPE.BINARY_TIME, V.ToString("00"), Hex(V))
            Next
            Dim Text As New Text.StringBuilder, Pos As Integer
            For Each C As Char In Pattern
                If C = "#"c Then Text.Append(Digits(Pos)) : Pos += 1 Else Text.Append(C)
            Next
            Return Text.ToString
        End Function

    End Class

End Namespace
