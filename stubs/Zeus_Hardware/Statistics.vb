' Part of the stand-in for the missing Zeus_Hardware assembly: the statistics text of labels and words.
''' <summary>The statistics text that labels, words and messages show, from their count, the time
''' of their last word (ms of device time) and the interval between the last two.</summary>
Friend Module Statistics

    ''' <summary>Milliseconds since the last word; blank before the first.</summary>
    Friend Function AgeText(ByVal Count As Long, ByVal Now As Double, ByVal Time As Double) As String
        If Count = 0 Then Return ""
        Return Format(Now - Time, "0.00") & " ms"
    End Function

    ''' <summary>Milliseconds between the last two words; blank before the second.</summary>
    Friend Function IntervalText(ByVal Count As Long, ByVal Interval As Double) As String
        If Count < 2 Then Return ""
        Return Format(Interval, "0.00") & " ms"
    End Function

    ''' <summary>The device time of the last word; blank before the first.</summary>
    Friend Function ReceivedAtText(ByVal Count As Long, ByVal Time As Double) As String
        If Count = 0 Then Return ""
        Return Date.MinValue.AddMilliseconds(Time).ToString("HH:mm:ss.fff")
    End Function

End Module
