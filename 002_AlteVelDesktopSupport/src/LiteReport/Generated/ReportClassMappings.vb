' Two report data models hold the field values of two report documents and flatten them into a
' ReportData keyed by property name. Each class pairs a DocumentFileName constant naming its .lrd
' layout with sixteen untyped Object properties. Callers set the properties, then call
' ToReportData to get a new ReportData carrying every property under a key equal to its name. The
' two classes have the same properties and keys and differ only in their document file name.
Imports AlteVel.DesktopSupport
Imports LiteReport.Engine.Model

Namespace Global.LiteReport.Generated

'===============================================================================
' 근태계
'===============================================================================

''' <summary>
''' 근태계 report data model.
''' </summary>
Public Class 근태계
    ''' <summary>
    ''' ToReportData never reads this constant, so code that opens the layout must take the file
    ''' name from here separately.
    ''' </summary>
    Public Const DocumentFileName As String = "근태계.lrd"

    ''' <summary>
    ''' The properties are typed Object, so any value passes to SetValue unconverted. A property
    ''' left unset stays Nothing and is still written under its key.
    ''' </summary>
    Public Property DurationText As Object
    Public Property EmpName As Object
    Public Property EndAt As Object
    Public Property LeaveAnnual As Object
    Public Property LeaveEducation As Object
    Public Property LeaveFamily As Object
    Public Property LeaveHalf As Object
    Public Property LeaveHoliday As Object
    Public Property LeaveOther As Object
    Public Property LeaveOvertime As Object
    Public Property LeaveQuarter As Object
    Public Property LeaveSick As Object
    Public Property OrgName As Object
    Public Property Reason As Object
    Public Property StartAt As Object
    Public Property SubmitDate As Object

    ''' <summary>Converts to LiteReport ReportData.</summary>
    Public Function ToReportData() As ReportData
        ' Each call builds a fresh ReportData, so two calls return separate objects rather than
        ' one shared instance.
        Dim data As New ReportData()
        ' Keys are literal strings, not derived from the properties. Renaming a property leaves
        ' its old key in place unless the string is edited too.
        data.SetValue("DurationText", Me.DurationText)
        data.SetValue("EmpName", Me.EmpName)
        data.SetValue("EndAt", Me.EndAt)
        data.SetValue("LeaveAnnual", Me.LeaveAnnual)
        data.SetValue("LeaveEducation", Me.LeaveEducation)
        data.SetValue("LeaveFamily", Me.LeaveFamily)
        data.SetValue("LeaveHalf", Me.LeaveHalf)
        data.SetValue("LeaveHoliday", Me.LeaveHoliday)
        data.SetValue("LeaveOther", Me.LeaveOther)
        data.SetValue("LeaveOvertime", Me.LeaveOvertime)
        data.SetValue("LeaveQuarter", Me.LeaveQuarter)
        data.SetValue("LeaveSick", Me.LeaveSick)
        data.SetValue("OrgName", Me.OrgName)
        data.SetValue("Reason", Me.Reason)
        data.SetValue("StartAt", Me.StartAt)
        data.SetValue("SubmitDate", Me.SubmitDate)

        ' The result holds all sixteen keys whether or not their values were set.
        Return data
    End Function
End Class

'===============================================================================
' 근태계취소
'===============================================================================

''' <summary>
''' 근태계취소 report data model.
''' </summary>
Public Class 근태계취소
    ''' <summary>
    ''' Only this constant differs from 근태계; the properties and keys below are the same.
    ''' </summary>
    Public Const DocumentFileName As String = "근태계취소.lrd"

    Public Property DurationText As Object
    Public Property EmpName As Object
    Public Property EndAt As Object
    Public Property LeaveAnnual As Object
    Public Property LeaveEducation As Object
    Public Property LeaveFamily As Object
    Public Property LeaveHalf As Object
    Public Property LeaveHoliday As Object
    Public Property LeaveOther As Object
    Public Property LeaveOvertime As Object
    Public Property LeaveQuarter As Object
    Public Property LeaveSick As Object
    Public Property OrgName As Object
    Public Property Reason As Object
    Public Property StartAt As Object
    Public Property SubmitDate As Object

    ''' <summary>Converts to LiteReport ReportData.</summary>
    Public Function ToReportData() As ReportData
        ' This is built the same way as in 근태계, with a new ReportData per call.
        Dim data As New ReportData()
        ' These keys repeat the 근태계 list in the same order, so a field added to one class is not
        ' added to the other.
        data.SetValue("DurationText", Me.DurationText)
        data.SetValue("EmpName", Me.EmpName)
        data.SetValue("EndAt", Me.EndAt)
        data.SetValue("LeaveAnnual", Me.LeaveAnnual)
        data.SetValue("LeaveEducation", Me.LeaveEducation)
        data.SetValue("LeaveFamily", Me.LeaveFamily)
        data.SetValue("LeaveHalf", Me.LeaveHalf)
        data.SetValue("LeaveHoliday", Me.LeaveHoliday)
        data.SetValue("LeaveOther", Me.LeaveOther)
        data.SetValue("LeaveOvertime", Me.LeaveOvertime)
        data.SetValue("LeaveQuarter", Me.LeaveQuarter)
        data.SetValue("LeaveSick", Me.LeaveSick)
        data.SetValue("OrgName", Me.OrgName)
        data.SetValue("Reason", Me.Reason)
        data.SetValue("StartAt", Me.StartAt)
        data.SetValue("SubmitDate", Me.SubmitDate)

        ' As in 근태계, every key is present even when its value is Nothing.
        Return data
    End Function
End Class

End Namespace
