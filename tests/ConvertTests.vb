Imports Zeus_Hardware.Data

Public Class ConvertTests

    Private Shared Sub Field(ByVal MSB As Integer, ByVal Length As Integer, ByVal Weight As Double, ByVal Precision As Integer, ByVal EnumText As String)
        Convert.MSB_Pos = MSB : Convert.Length = Length : Convert.Sign_Pos = 0
        Convert.MSB_Weight = Weight : Convert.Precision = Precision : Convert.Enum_Text = EnumText
        Convert.Positive = "" : Convert.Negative = ""
    End Sub

    ' Each type: the value decodes as typed, the other bits stay, the range is the real one, the
    ' minimum encodes and the value beyond a limit is refused.
    <Theory>
    <InlineData(CONVERSION_TYPE.BINARY_TWOS_COMPLEMENT, 28, 17, 65536.0, 0, "", "-12000", "-131072", "131071", "131072")>
    <InlineData(CONVERSION_TYPE.BINARY_SIGNED, 28, 17, 65536.0, 0, "", "-12000", "-131071", "131071", "-131072")>
    <InlineData(CONVERSION_TYPE.BINARY_UNSIGNED, 28, 16, 32768.0, 0, "", "12000", "0", "65535", "-1")>
    <InlineData(CONVERSION_TYPE.TWOS_COMPLIMENT, 11, 11, 1024.0, 1, "", "-1.0", "-2048.0", "2047.0", "2048")>
    <InlineData(CONVERSION_TYPE.BCD_NOSIGN, 29, 19, 0.0, 0, "", "12345", "0", "79999", "80000")>
    <InlineData(CONVERSION_TYPE.BCD_SSM, 29, 19, 0.0, 0, "", "-1234", "-79999", "79999", "99999")>
    <InlineData(CONVERSION_TYPE.DISCRETE, 11, 1, 0.0, 0, "Off;On", "On", "0", "1", "2")>
    <InlineData(CONVERSION_TYPE.ENUMERATED_LIST, 13, 3, 0.0, 0, "A;B;C", "C", "0", "7", "8")>
    <InlineData(CONVERSION_TYPE.HEX, 29, 19, 0.0, 0, "", "1ABCD", "0", "7FFFF", "80000")>
    <InlineData(CONVERSION_TYPE.DECIMAL, 20, 16, 0.0, 0, "", "1000", "0", "65535", "65536")>
    <InlineData(CONVERSION_TYPE.RAW_BINARY, 14, 4, 0.0, 0, "", "1010", "0", "1111", "10000")>
    <InlineData(CONVERSION_TYPE.LAT_SIGN, 29, 21, 0.0, 0, "", "S 45", "S 180", "N 180", "S 181")>
    <InlineData(CONVERSION_TYPE.LONG_SIGN, 29, 21, 0.0, 0, "", "E 90", "W 180", "E 180", "E 180")>
    <InlineData(CONVERSION_TYPE.INCREMENT_18_BIT, 29, 12, 0.0, 2, "", "12.35", "0.00", "204.75", "204.80")>
    <InlineData(CONVERSION_TYPE.INCREMENT_14_BIT, 29, 12, 0.0, 1, "", "100.5", "0.0", "2047.5", "2048")>
    <InlineData(CONVERSION_TYPE.HEADING, 29, 15, 0.0, 0, "", "-50", "-100", "32667", "-101")>
    <InlineData(CONVERSION_TYPE.DATE_LEG, 29, 15, 0.0, 0, "", "31/12 7", "00/00 0", "39/19 9", "41/12 7")>
    <InlineData(CONVERSION_TYPE.BCD_TIME, 29, 19, 0.0, 0, "", "23:59.9", "00:00.0", "99:79.9", "23:89.9")>
    <InlineData(CONVERSION_TYPE.BINARY_TIME, 29, 17, 0.0, 0, "", "23:59:59", "00:00:00", "23:59:59", "24:00:00")>
    <InlineData(CONVERSION_TYPE.BCD_DATE, 29, 19, 0.0, 0, "", "31/12/26", "00/00/00", "39/19/99", "41/12/26")>
    Public Sub EncodeDecodeAndRange(ByVal Type As CONVERSION_TYPE, ByVal MSB As Integer, ByVal Length As Integer, ByVal Weight As Double, ByVal Precision As Integer, ByVal EnumText As String, ByVal Value As String, ByVal Min As String, ByVal Max As String, ByVal Beyond As String)
        Field(MSB, Length, Weight, Precision, EnumText)
        Dim Lo As String = Nothing, Hi As String = Nothing, Text As String = Nothing
        Assert.Equal(0, Convert.GetRange(Type, Lo, Hi))
        Assert.Equal(Min & " " & Max, Lo & " " & Hi)
        Dim Raw As UInt32 = &H80000001UI
        Assert.Equal(0, Convert.Encode(Type, Value, Raw))
        Assert.Equal(0, Convert.Decode(Type, Text, Raw))
        Assert.Equal(Value, Text)
        Assert.Equal(&H80000001UI, Raw And &H80000001UI)
        Assert.Equal(0, Convert.Encode(Type, Min, Raw))
        Dim Kept As UInt32 = Raw
        Assert.NotEqual(0, Convert.Encode(Type, Beyond, Raw))
        Assert.Equal(Kept, Raw)
    End Sub

    <Fact>
    Public Sub BnrBitsSignPrefixesAndRefusals()
        Field(28, 17, 65536, 0, "")
        Dim Raw As UInt32 = 0
        Convert.Encode(CONVERSION_TYPE.BINARY_TWOS_COMPLEMENT, "12000", Raw)
        Assert.Equal(12000UI << 11, Raw)
        Convert.Encode(CONVERSION_TYPE.BINARY_TWOS_COMPLEMENT, "-1", Raw)
        Assert.Equal(&H1FFFFUI << 11 Or &H10000000UI, Raw)
        Convert.Positive = "+" : Convert.Negative = "DN "
        Dim Text As String = Nothing
        Convert.Decode(CONVERSION_TYPE.BINARY_SIGNED, Text, &H10000800UI)
        Assert.Equal("DN 1", Text)
        Assert.Equal(0, Convert.Encode(CONVERSION_TYPE.BINARY_SIGNED, "DN 2", Raw))
        Assert.Equal(&H10001000UI, Raw)
        Assert.Equal(2, Convert.Encode(CONVERSION_TYPE.BINARY_SIGNED, "abc", Raw))
        Field(5, 8, 1, 0, "")
        Assert.NotEqual(0, Convert.GetRange(CONVERSION_TYPE.HEX, Text, Text))
        Assert.NotEqual(0, Convert.Encode(CONVERSION_TYPE.HEX, "1", Raw))
    End Sub

End Class
