Imports AlteVel.DesktopSupport
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports LiteReport.Engine.Model

Namespace Global.LiteReport.Generated
Public Class 연간연차현황
    Public Const DocumentFileName As String = "연간연차현황.lrd"

    Public Sub New()
        LeaveYear = New LeaveYearList()
    End Sub

    Public Property BindYear As Object

    Public NotInheritable Class 연간연차현황LeaveYearRow
        Public Property No As Object

        Public Property Name As Object

        Public Property Rank As Object

        Public Property JoinDate As Object

        Public Property Tenure As Object

        Public Property Accrued As Object

        Public Property Used As Object

        Public Property Remain As Object

        Public Property Carry As Object

        Public Property M1 As Object

        Public Property M2 As Object

        Public Property M3 As Object

        Public Property M4 As Object

        Public Property M5 As Object

        Public Property M6 As Object

        Public Property M7 As Object

        Public Property M8 As Object

        Public Property M9 As Object

        Public Property M10 As Object

        Public Property M11 As Object

        Public Property M12 As Object

        Public Property YearTotal As Object

    End Class

    Public NotInheritable Class LeaveYearList
        Inherits List(Of 연간연차현황LeaveYearRow)

        Public Sub Fill(table As DataTable)
            Me.Clear()
            If table IsNot Nothing Then
                For Each row As DataRow In table.Rows
                    Dim item As 연간연차현황LeaveYearRow = New 연간연차현황LeaveYearRow()
                    If table.Columns.Contains("No") Then
                        Dim val = row("No")
                        If val IsNot DBNull.Value Then
                            item.No = val
                        End If
                    End If

                    If table.Columns.Contains("Name") Then
                        Dim val = row("Name")
                        If val IsNot DBNull.Value Then
                            item.Name = val
                        End If
                    End If

                    If table.Columns.Contains("Rank") Then
                        Dim val = row("Rank")
                        If val IsNot DBNull.Value Then
                            item.Rank = val
                        End If
                    End If

                    If table.Columns.Contains("JoinDate") Then
                        Dim val = row("JoinDate")
                        If val IsNot DBNull.Value Then
                            item.JoinDate = val
                        End If
                    End If

                    If table.Columns.Contains("Tenure") Then
                        Dim val = row("Tenure")
                        If val IsNot DBNull.Value Then
                            item.Tenure = val
                        End If
                    End If

                    If table.Columns.Contains("Accrued") Then
                        Dim val = row("Accrued")
                        If val IsNot DBNull.Value Then
                            item.Accrued = val
                        End If
                    End If

                    If table.Columns.Contains("Used") Then
                        Dim val = row("Used")
                        If val IsNot DBNull.Value Then
                            item.Used = val
                        End If
                    End If

                    If table.Columns.Contains("Remain") Then
                        Dim val = row("Remain")
                        If val IsNot DBNull.Value Then
                            item.Remain = val
                        End If
                    End If

                    If table.Columns.Contains("Carry") Then
                        Dim val = row("Carry")
                        If val IsNot DBNull.Value Then
                            item.Carry = val
                        End If
                    End If

                    If table.Columns.Contains("M1") Then
                        Dim val = row("M1")
                        If val IsNot DBNull.Value Then
                            item.M1 = val
                        End If
                    End If

                    If table.Columns.Contains("M2") Then
                        Dim val = row("M2")
                        If val IsNot DBNull.Value Then
                            item.M2 = val
                        End If
                    End If

                    If table.Columns.Contains("M3") Then
                        Dim val = row("M3")
                        If val IsNot DBNull.Value Then
                            item.M3 = val
                        End If
                    End If

                    If table.Columns.Contains("M4") Then
                        Dim val = row("M4")
                        If val IsNot DBNull.Value Then
                            item.M4 = val
                        End If
                    End If

                    If table.Columns.Contains("M5") Then
                        Dim val = row("M5")
                        If val IsNot DBNull.Value Then
                            item.M5 = val
                        End If
                    End If

                    If table.Columns.Contains("M6") Then
                        Dim val = row("M6")
                        If val IsNot DBNull.Value Then
                            item.M6 = val
                        End If
                    End If

                    If table.Columns.Contains("M7") Then
                        Dim val = row("M7")
                        If val IsNot DBNull.Value Then
                            item.M7 = val
                        End If
                    End If

                    If table.Columns.Contains("M8") Then
                        Dim val = row("M8")
                        If val IsNot DBNull.Value Then
                            item.M8 = val
                        End If
                    End If

                    If table.Columns.Contains("M9") Then
                        Dim val = row("M9")
                        If val IsNot DBNull.Value Then
                            item.M9 = val
                        End If
                    End If

                    If table.Columns.Contains("M10") Then
                        Dim val = row("M10")
                        If val IsNot DBNull.Value Then
                            item.M10 = val
                        End If
                    End If

                    If table.Columns.Contains("M11") Then
                        Dim val = row("M11")
                        If val IsNot DBNull.Value Then
                            item.M11 = val
                        End If
                    End If

                    If table.Columns.Contains("M12") Then
                        Dim val = row("M12")
                        If val IsNot DBNull.Value Then
                            item.M12 = val
                        End If
                    End If

                    If table.Columns.Contains("YearTotal") Then
                        Dim val = row("YearTotal")
                        If val IsNot DBNull.Value Then
                            item.YearTotal = val
                        End If
                    End If

                    Me.Add(item)
                Next row

            End If
        End Sub

    End Class

    Public Property LeaveYear As LeaveYearList
        Get
            Return m_LeaveYear
        End Get

        Set(value As LeaveYearList)
            m_LeaveYear = value
        End Set

    End Property

    Private m_LeaveYear As LeaveYearList

    Public Function ToReportData() As ReportData
        Dim container = New ReportData()
        container.SetValue("BindYear", BindYear)
        If LeaveYear IsNot Nothing Then
            Dim rows = New List(Of IDictionary(Of String, Object))()
            For Each item In LeaveYear
                If item IsNot Nothing Then
                    Dim dict = New Dictionary(Of String, Object)()
                    dict("No") = item.No
                    dict("Name") = item.Name
                    dict("Rank") = item.Rank
                    dict("JoinDate") = item.JoinDate
                    dict("Tenure") = item.Tenure
                    dict("Accrued") = item.Accrued
                    dict("Used") = item.Used
                    dict("Remain") = item.Remain
                    dict("Carry") = item.Carry
                    dict("M1") = item.M1
                    dict("M2") = item.M2
                    dict("M3") = item.M3
                    dict("M4") = item.M4
                    dict("M5") = item.M5
                    dict("M6") = item.M6
                    dict("M7") = item.M7
                    dict("M8") = item.M8
                    dict("M9") = item.M9
                    dict("M10") = item.M10
                    dict("M11") = item.M11
                    dict("M12") = item.M12
                    dict("YearTotal") = item.YearTotal
                    rows.Add(dict)
                End If
            Next item

            container.SetTable("LeaveYear", rows)
        End If

        Return container
    End Function

End Class
End Namespace
