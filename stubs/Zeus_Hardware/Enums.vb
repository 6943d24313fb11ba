' Part of the stand-in for the missing Zeus_Hardware assembly: channel direction and bus type.
''' <summary>Direction of a channel.</summary>
Public Enum FLOW_TYPE
    RX
    TX
End Enum

''' <summary>The data buses. Callers spell them three ways; the aliases share one value each.</summary>
Public Enum BUS_TYPE
    A429 = 0
    A717 = 1
    M1553 = 2
    TYPE_A429 = 0
    TYPE_A717 = 1
    TYPE_M1553 = 2
    MILSTD1553 = 2
End Enum
