' Stand-in for the enums of Infragistics.Win.UltraWinSchedule (calendar model), with the members the modules name.
' Numeric values follow Outlook's, as the modules copy Outlook values by number.
Namespace Infragistics.Win.UltraWinSchedule

    Public Enum RecurrencePatternFrequency
        Daily = 0
        Weekly = 1
        Monthly = 2
        Yearly = 3
    End Enum

    <Flags>
    Public Enum RecurrencePatternDaysOfWeek
        None = 0
        Sunday = 1
        Monday = 2
        Tuesday = 4
        Wednesday = 8
        Thursday = 16
        Friday = 32
        Saturday = 64
    End Enum

    Public Enum RecurrencePatternOccurrenceOfDayInMonth
        None = 0
        First = 1
        Second = 2
        Third = 3
        Fourth = 4
        Last = 5
        FifthOrLast = 6
    End Enum

    Public Enum RecurrencePatternType
        Specific = 0
        Calculated = 1
    End Enum

    Public Enum RecurrenceRangeLimit
        NoLimit = 0
        LimitByNumberOfOccurrences = 1
        LimitByDate = 2
    End Enum

    Public Enum DisplayIntervalUnits
        Minutes = 0
        Hours = 1
        Days = 2
        Weeks = 3
    End Enum

End Namespace
