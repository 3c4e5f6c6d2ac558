''' <summary>
''' How a calendar event repeats; OutlookCalendarEventEntity.RepeatType holds it.
''' </summary>
Public Enum OutlookRepeatTypes
    None
End Enum
