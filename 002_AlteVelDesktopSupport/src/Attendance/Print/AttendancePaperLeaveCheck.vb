Namespace Attendance.Print

''' <summary>
''' Leave kinds that can be marked on the paper leave form.
''' </summary>
Public Enum AttendancePaperLeaveCheck
    ''' <summary>
    ''' Underlying values run 0 to 8 in this order; reordering changes them.
    ''' </summary>
    Annual
    Half
    Quarter
    Overtime
    Education
    Sick
    Family
    Holiday
    Other
End Enum

End Namespace
