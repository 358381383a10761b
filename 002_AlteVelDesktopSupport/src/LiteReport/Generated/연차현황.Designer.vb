Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Linq
Imports LiteReport.Engine.Model

Namespace LiteReport.Generated
Public Class 연차현황

    Public Const DocumentFileName As String = "연차현황.lrd"

#Region "Bound fields"
    Private _PrintDate As Object
    Private _Year As Object
#End Region


#Region "Strongly-typed collections"

    Private _Items As [연차현황].ItemsList

#End Region


#Region "Code-first API"

    Public Sub New()
        MyBase.New()
        Me.Items = New ItemsList()
    End Sub


    Public Property PrintDate() As Object
        Get
            Return Me._PrintDate
        End Get
        Set
            Me._PrintDate = value
        End Set
    End Property


    Public Property Year() As Object
        Get
            Return Me._Year
        End Get
        Set
            Me._Year = value
        End Set
    End Property

    Public Property Items() As [연차현황].ItemsList
        Get
            Return Me._Items
        End Get
        Set
            Me._Items = value
        End Set
    End Property


    Public Function ToReportData() As ReportData
        Dim data As New ReportData()

        data.SetValue("PrintDate", Me.PrintDate)
        data.SetValue("Year", Me.Year)

        If Me.Items IsNot Nothing Then
            Dim rows As New List(Of IDictionary(Of String, Object))()

            For Each item In Me.Items
                If item Is Nothing Then
                    Continue For
                End If

                Dim dictionary As New Dictionary(Of String, Object)()

                dictionary("OrgName") = item.OrgName
                dictionary("EmpName") = item.EmpName
                dictionary("JobTitle") = item.JobTitle
                dictionary("HireDate") = item.HireDate
                dictionary("GrantDays") = item.GrantDays
                dictionary("ExtraDays") = item.ExtraDays
                dictionary("CarryDays") = item.CarryDays
                dictionary("UsedDays") = item.UsedDays
                dictionary("RemainDays") = item.RemainDays
                rows.Add(dictionary)
            Next

            data.SetTable("Items", rows)
        End If

        Return data
    End Function


    Public NotInheritable Class 연차현황ItemsRow

        Public Property OrgName() As Object

        Public Property EmpName() As Object

        Public Property JobTitle() As Object

        Public Property HireDate() As Object

        Public Property GrantDays() As Object

        Public Property ExtraDays() As Object

        Public Property CarryDays() As Object

        Public Property UsedDays() As Object

        Public Property RemainDays() As Object

    End Class

    Public NotInheritable Class ItemsList
        Inherits List(Of [연차현황].연차현황ItemsRow)

        Public Sub Fill(table As DataTable)
            Me.Clear()

            If table Is Nothing Then Return

            For Each row As DataRow In table.Rows
                Dim item As New [연차현황].연차현황ItemsRow()

                If table.Columns.Contains("OrgName") Then
                    Dim value = row("OrgName")

                    If value IsNot DBNull.Value Then
                        item.OrgName = value
                    End If

                End If


                If table.Columns.Contains("EmpName") Then
                    Dim value = row("EmpName")

                    If value IsNot DBNull.Value Then
                        item.EmpName = value
                    End If

                End If


                If table.Columns.Contains("JobTitle") Then
                    Dim value = row("JobTitle")

                    If value IsNot DBNull.Value Then
                        item.JobTitle = value
                    End If

                End If


                If table.Columns.Contains("HireDate") Then
                    Dim value = row("HireDate")

                    If value IsNot DBNull.Value Then
                        item.HireDate = value
                    End If

                End If


                If table.Columns.Contains("GrantDays") Then
                    Dim value = row("GrantDays")

                    If value IsNot DBNull.Value Then
                        item.GrantDays = value
                    End If

                End If


                If table.Columns.Contains("ExtraDays") Then
                    Dim value = row("ExtraDays")

                    If value IsNot DBNull.Value Then
                        item.ExtraDays = value
                    End If

                End If


                If table.Columns.Contains("CarryDays") Then
                    Dim value = row("CarryDays")

                    If value IsNot DBNull.Value Then
                        item.CarryDays = value
                    End If

                End If


                If table.Columns.Contains("UsedDays") Then
                    Dim value = row("UsedDays")

                    If value IsNot DBNull.Value Then
                        item.UsedDays = value
                    End If

                End If


                If table.Columns.Contains("RemainDays") Then
                    Dim value = row("RemainDays")

                    If value IsNot DBNull.Value Then
                        item.RemainDays = value
                    End If

                End If


                Me.Add(item)
            Next

        End Sub


    End Class

#End Region
End Class

End Namespace
