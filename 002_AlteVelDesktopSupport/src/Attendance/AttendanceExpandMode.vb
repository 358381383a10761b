' Three choices numbered zero to two; BusinessDays is the zero default.
Namespace Attendance

Public Enum AttendanceExpandMode
    BusinessDays
    SingleDay
    CalendarDays
End Enum

End Namespace
