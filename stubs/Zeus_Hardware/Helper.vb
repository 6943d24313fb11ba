' Part of the stand-in for the missing Zeus_Hardware assembly: conversion types, parity, bit helpers.
''' <summary>How a data item's bits become a value. The ARINC 429, ARINC 717 and MIL-STD-1553 forms
''' spell some conversions differently: each spelling is an alias with the same value.</summary>
Public Enum CONVERSION_TYPE
    BINARY_TWOS_COMPLEMENT = 0
    BINARY_SIGNED = 1
    BINARY_UNSIGNED = 2
    BCD_NOSIGN = 3
    BCD_SSM = 4
    DISCRETE = 5
    ENUMERATED_LIST = 6
    HEX = 7
    [DECIMAL] = 8
    RAW_BINARY = 9
    LAT_SIGN = 10
    LONG_SIGN = 11
    INCREMENT_18_BIT = 12
    INCREMENT_14_BIT = 13
    HEADING = 14
    DATE_LEG = 15
    BCD_TIME = 16
    BINARY_TIME = 17
    BCD_DATE = 18
    ' ARINC 717 spellings
    TWOS_COMPLIMENT = 0
    BINARY = 1
    USB = 2
    BCD_NO_SIGN = 3
    BCD_SSM_SIGN = 4
    ARINC_717 = 10
    ARINC_717_LONG = 11
    BIT_18 = 12
    BIT_14 = 13
    PLUS_100 = 14
    DATE_YEAR_ARINC_717 = 15
    TIME = 17
    [DATE] = 18
    ' MIL-STD-1553 spellings
    TWOS_COMPLEMENT = 0
    SIGNED_BINARY = 1
    UNSIGNED_BINARY = 2
    BCD = 3
    SIGNED_BCD = 4
    RAW = 9
    ' the names the value pick lists test: a list of names (enumerated) or a discrete
    ENUMERATED = 6
    [ENUM] = 6
    ENUMERATION = 6
    CONV_TYPE_ENUM = 6
    USER_DEFINED = 5
    FORMATTED = 5
    BIT_GRAPH = 5
    CONV_TYPE_CUSTOM = 5
    ' the names the change-data-item action tests for a list of values
    Enum_Bit = 5
    Enum_UInt32 = 6
End Enum

''' <summary>Parity of a transmitted word (ARINC 429 words carry odd parity when good).</summary>
Public Enum PARITY
    GOOD
    BAD
End Enum

''' <summary>Parity of an ARINC 429 transmit item: good (odd), bad (even), or bit 32 left as set
''' in the word.</summary>
Public Enum TX_PARITY
    GOOD
    BAD
    SET_PARITY
End Enum

Public Class Helper

    ''' <summary>The name a conversion has in the data item forms.</summary>
    Public Shared Function GetConversionText(ByVal Type As CONVERSION_TYPE) As String
        Dim Names() As String = {"2's Complement", "Signed Binary", "Unsigned Binary", "BCD (No Sign)", "BCD (SSM Sign)", _
            "Discrete", "Enumerated List", "Hex", "Decimal", "Raw Binary", "LAT Sign", "LONG Sign", "Bit 18 = 0.05", _
            "Bit 14 = 0.5", "+100", "Date/Flight Leg", "BCD Time", "BIN Time", "Date"}
        If Type < 0 OrElse Type >= Names.Length Then Return Type.ToString
        Return Names(Type)
    End Function

    ''' <summary>A duration in ms as "hh:mm:ss.fff".</summary>
    Public Shared Function ConvertMilliseconds(ByVal Milliseconds As Long) As String
        Dim T As TimeSpan = TimeSpan.FromMilliseconds(Milliseconds)
        Return Format(Math.Floor(T.TotalHours), "00") & T.ToString("\:mm\:ss\.fff")
    End Function

End Class
