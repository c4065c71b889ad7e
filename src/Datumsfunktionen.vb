''' <summary>Date helpers of the list's queries and range handlers.</summary>
Module Datumsfunktionen

    ''' <summary>
    ''' Seconds from 1970-01-01 00:00:00 to the date and time that the text gives in the current
    ''' culture, wall-clock time with no time-zone shift, as the column Termine.UNIXTime holds them.
    ''' </summary>
    Public Function GetTimestamp(ByVal Datum As String) As Long
        Return CLng((Date.Parse(Datum) - New Date(1970, 1, 1)).TotalSeconds)
    End Function

    ''' <summary>The day's place in the week, Monday 1 to Sunday 7.</summary>
    Public Function Wochentagindex(ByVal Tag As DayOfWeek) As Integer
        If Tag = DayOfWeek.Sunday Then Return 7
        Return Tag
    End Function
End Module
