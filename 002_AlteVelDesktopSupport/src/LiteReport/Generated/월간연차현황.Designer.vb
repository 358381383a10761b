Imports AlteVel.DesktopSupport
Namespace Global.LiteReport.Generated
Public Class 월간연차현황
    Public Const DocumentFileName As String = "월간연차현황.lrd"

    Private _BindMonth As Object
    Public Property BindMonth() As Object
        Get
            return Me._BindMonth
        End Get
        Set(value As Object)
            Me._BindMonth = value
        End Set
    End Property

    Private _BindYear As Object
    Public Property BindYear() As Object
        Get
            return Me._BindYear
        End Get
        Set(value As Object)
            Me._BindYear = value
        End Set
    End Property

    Private _Leave As LeaveList
    Public Sub New()
        Me.Leave = New LeaveList
    End Sub
    Public Property Leave() As LeaveList
        Get
            return Me._Leave
        End Get
        Set(value As LeaveList)
            Me._Leave = value
        End Set
    End Property

    '''<summary>
    '''Builds the data tree expected by LiteReport.
    '''</summary>
    Public Function ToReportData() As LiteReport.Engine.Model.ReportData
        Dim reportData = New LiteReport.Engine.Model.ReportData
        reportData.SetValue("BindMonth", Me.BindMonth)
        reportData.SetValue("BindYear", Me.BindYear)
        Dim Leave_table As System.Collections.Generic.List(Of System.Collections.Generic.IDictionary(Of String, Object))
        If (Not (Me.Leave) Is Nothing) Then
            Leave_table = New System.Collections.Generic.List(Of System.Collections.Generic.IDictionary(Of String, Object))
            For Each Leave_item As 월간연차현황LeaveRow In Me.Leave
                If (Not (Leave_item) Is Nothing) Then
                    Dim Leave_item_dict As System.Collections.Generic.Dictionary(Of String, Object) = New System.Collections.Generic.Dictionary(Of String, Object)
                    Leave_item_dict.Item("No") = Leave_item.No
                    Leave_item_dict.Item("Name") = Leave_item.Name
                    Leave_item_dict.Item("Rank") = Leave_item.Rank
                    Leave_item_dict.Item("JoinDate") = Leave_item.JoinDate
                    Leave_item_dict.Item("Tenure") = Leave_item.Tenure
                    Leave_item_dict.Item("Accrued") = Leave_item.Accrued
                    Leave_item_dict.Item("Used") = Leave_item.Used
                    Leave_item_dict.Item("Remain") = Leave_item.Remain
                    Leave_item_dict.Item("Carry") = Leave_item.Carry
                    Leave_item_dict.Item("D1") = Leave_item.D1
                    Leave_item_dict.Item("D2") = Leave_item.D2
                    Leave_item_dict.Item("D3") = Leave_item.D3
                    Leave_item_dict.Item("D4") = Leave_item.D4
                    Leave_item_dict.Item("D5") = Leave_item.D5
                    Leave_item_dict.Item("D6") = Leave_item.D6
                    Leave_item_dict.Item("D7") = Leave_item.D7
                    Leave_item_dict.Item("D8") = Leave_item.D8
                    Leave_item_dict.Item("D9") = Leave_item.D9
                    Leave_item_dict.Item("D10") = Leave_item.D10
                    Leave_item_dict.Item("D11") = Leave_item.D11
                    Leave_item_dict.Item("D12") = Leave_item.D12
                    Leave_item_dict.Item("D13") = Leave_item.D13
                    Leave_item_dict.Item("D14") = Leave_item.D14
                    Leave_item_dict.Item("D15") = Leave_item.D15
                    Leave_item_dict.Item("D16") = Leave_item.D16
                    Leave_item_dict.Item("D17") = Leave_item.D17
                    Leave_item_dict.Item("D18") = Leave_item.D18
                    Leave_item_dict.Item("D19") = Leave_item.D19
                    Leave_item_dict.Item("D20") = Leave_item.D20
                    Leave_item_dict.Item("D21") = Leave_item.D21
                    Leave_item_dict.Item("D22") = Leave_item.D22
                    Leave_item_dict.Item("D23") = Leave_item.D23
                    Leave_item_dict.Item("D24") = Leave_item.D24
                    Leave_item_dict.Item("D25") = Leave_item.D25
                    Leave_item_dict.Item("D26") = Leave_item.D26
                    Leave_item_dict.Item("D27") = Leave_item.D27
                    Leave_item_dict.Item("D28") = Leave_item.D28
                    Leave_item_dict.Item("D29") = Leave_item.D29
                    Leave_item_dict.Item("D30") = Leave_item.D30
                    Leave_item_dict.Item("D31") = Leave_item.D31
                    Leave_item_dict.Item("MonthTotal") = Leave_item.MonthTotal
                    Leave_table.Add(Leave_item_dict)
                End If
            Next
            reportData.SetTable("Leave", Leave_table)
        End If
        Return reportData
    End Function

    Public NotInheritable Class 월간연차현황LeaveRow

        '''<summary>
        '''Value from No
        '''</summary>
        Private _No As Object
        Public Property No() As Object
            Get
                return Me._No
            End Get
            Set(value As Object)
                Me._No = value
            End Set
        End Property

        '''<summary>
        '''Value from Name
        '''</summary>
        Private _Name As Object
        Public Property Name() As Object
            Get
                return Me._Name
            End Get
            Set(value As Object)
                Me._Name = value
            End Set
        End Property

        '''<summary>
        '''Value from Rank
        '''</summary>
        Private _Rank As Object
        Public Property Rank() As Object
            Get
                return Me._Rank
            End Get
            Set(value As Object)
                Me._Rank = value
            End Set
        End Property

        '''<summary>
        '''Value from JoinDate
        '''</summary>
        Private _JoinDate As Object
        Public Property JoinDate() As Object
            Get
                return Me._JoinDate
            End Get
            Set(value As Object)
                Me._JoinDate = value
            End Set
        End Property

        '''<summary>
        '''Value from Tenure
        '''</summary>
        Private _Tenure As Object
        Public Property Tenure() As Object
            Get
                return Me._Tenure
            End Get
            Set(value As Object)
                Me._Tenure = value
            End Set
        End Property

        '''<summary>
        '''Value from Accrued
        '''</summary>
        Private _Accrued As Object
        Public Property Accrued() As Object
            Get
                return Me._Accrued
            End Get
            Set(value As Object)
                Me._Accrued = value
            End Set
        End Property

        '''<summary>
        '''Value from Used
        '''</summary>
        Private _Used As Object
        Public Property Used() As Object
            Get
                return Me._Used
            End Get
            Set(value As Object)
                Me._Used = value
            End Set
        End Property

        '''<summary>
        '''Value from Remain
        '''</summary>
        Private _Remain As Object
        Public Property Remain() As Object
            Get
                return Me._Remain
            End Get
            Set(value As Object)
                Me._Remain = value
            End Set
        End Property

        '''<summary>
        '''Value from Carry
        '''</summary>
        Private _Carry As Object
        Public Property Carry() As Object
            Get
                return Me._Carry
            End Get
            Set(value As Object)
                Me._Carry = value
            End Set
        End Property

        '''<summary>
        '''Value from D1
        '''</summary>
        Private _D1 As Object
        Public Property D1() As Object
            Get
                return Me._D1
            End Get
            Set(value As Object)
                Me._D1 = value
            End Set
        End Property

        '''<summary>
        '''Value from D2
        '''</summary>
        Private _D2 As Object
        Public Property D2() As Object
            Get
                return Me._D2
            End Get
            Set(value As Object)
                Me._D2 = value
            End Set
        End Property

        '''<summary>
        '''Value from D3
        '''</summary>
        Private _D3 As Object
        Public Property D3() As Object
            Get
                return Me._D3
            End Get
            Set(value As Object)
                Me._D3 = value
            End Set
        End Property

        '''<summary>
        '''Value from D4
        '''</summary>
        Private _D4 As Object
        Public Property D4() As Object
            Get
                return Me._D4
            End Get
            Set(value As Object)
                Me._D4 = value
            End Set
        End Property

        '''<summary>
        '''Value from D5
        '''</summary>
        Private _D5 As Object
        Public Property D5() As Object
            Get
                return Me._D5
            End Get
            Set(value As Object)
                Me._D5 = value
            End Set
        End Property

        '''<summary>
        '''Value from D6
        '''</summary>
        Private _D6 As Object
        Public Property D6() As Object
            Get
                return Me._D6
            End Get
            Set(value As Object)
                Me._D6 = value
            End Set
        End Property

        '''<summary>
        '''Value from D7
        '''</summary>
        Private _D7 As Object
        Public Property D7() As Object
            Get
                return Me._D7
            End Get
            Set(value As Object)
                Me._D7 = value
            End Set
        End Property

        '''<summary>
        '''Value from D8
        '''</summary>
        Private _D8 As Object
        Public Property D8() As Object
            Get
                return Me._D8
            End Get
            Set(value As Object)
                Me._D8 = value
            End Set
        End Property

        '''<summary>
        '''Value from D9
        '''</summary>
        Private _D9 As Object
        Public Property D9() As Object
            Get
                return Me._D9
            End Get
            Set(value As Object)
                Me._D9 = value
            End Set
        End Property

        '''<summary>
        '''Value from D10
        '''</summary>
        Private _D10 As Object
        Public Property D10() As Object
            Get
                return Me._D10
            End Get
            Set(value As Object)
                Me._D10 = value
            End Set
        End Property

        '''<summary>
        '''Value from D11
        '''</summary>
        Private _D11 As Object
        Public Property D11() As Object
            Get
                return Me._D11
            End Get
            Set(value As Object)
                Me._D11 = value
            End Set
        End Property

        '''<summary>
        '''Value from D12
        '''</summary>
        Private _D12 As Object
        Public Property D12() As Object
            Get
                return Me._D12
            End Get
            Set(value As Object)
                Me._D12 = value
            End Set
        End Property

        '''<summary>
        '''Value from D13
        '''</summary>
        Private _D13 As Object
        Public Property D13() As Object
            Get
                return Me._D13
            End Get
            Set(value As Object)
                Me._D13 = value
            End Set
        End Property

        '''<summary>
        '''Value from D14
        '''</summary>
        Private _D14 As Object
        Public Property D14() As Object
            Get
                return Me._D14
            End Get
            Set(value As Object)
                Me._D14 = value
            End Set
        End Property

        '''<summary>
        '''Value from D15
        '''</summary>
        Private _D15 As Object
        Public Property D15() As Object
            Get
                return Me._D15
            End Get
            Set(value As Object)
                Me._D15 = value
            End Set
        End Property

        '''<summary>
        '''Value from D16
        '''</summary>
        Private _D16 As Object
        Public Property D16() As Object
            Get
                return Me._D16
            End Get
            Set(value As Object)
                Me._D16 = value
            End Set
        End Property

        '''<summary>
        '''Value from D17
        '''</summary>
        Private _D17 As Object
        Public Property D17() As Object
            Get
                return Me._D17
            End Get
            Set(value As Object)
                Me._D17 = value
            End Set
        End Property

        '''<summary>
        '''Value from D18
        '''</summary>
        Private _D18 As Object
        Public Property D18() As Object
            Get
                return Me._D18
            End Get
            Set(value As Object)
                Me._D18 = value
            End Set
        End Property

        '''<summary>
        '''Value from D19
        '''</summary>
        Private _D19 As Object
        Public Property D19() As Object
            Get
                return Me._D19
            End Get
            Set(value As Object)
                Me._D19 = value
            End Set
        End Property

        '''<summary>
        '''Value from D20
        '''</summary>
        Private _D20 As Object
        Public Property D20() As Object
            Get
                return Me._D20
            End Get
            Set(value As Object)
                Me._D20 = value
            End Set
        End Property

        '''<summary>
        '''Value from D21
        '''</summary>
        Private _D21 As Object
        Public Property D21() As Object
            Get
                return Me._D21
            End Get
            Set(value As Object)
                Me._D21 = value
            End Set
        End Property

        '''<summary>
        '''Value from D22
        '''</summary>
        Private _D22 As Object
        Public Property D22() As Object
            Get
                return Me._D22
            End Get
            Set(value As Object)
                Me._D22 = value
            End Set
        End Property

        '''<summary>
        '''Value from D23
        '''</summary>
        Private _D23 As Object
        Public Property D23() As Object
            Get
                return Me._D23
            End Get
            Set(value As Object)
                Me._D23 = value
            End Set
        End Property

        '''<summary>
        '''Value from D24
        '''</summary>
        Private _D24 As Object
        Public Property D24() As Object
            Get
                return Me._D24
            End Get
            Set(value As Object)
                Me._D24 = value
            End Set
        End Property

        '''<summary>
        '''Value from D25
        '''</summary>
        Private _D25 As Object
        Public Property D25() As Object
            Get
                return Me._D25
            End Get
            Set(value As Object)
                Me._D25 = value
            End Set
        End Property

        '''<summary>
        '''Value from D26
        '''</summary>
        Private _D26 As Object
        Public Property D26() As Object
            Get
                return Me._D26
            End Get
            Set(value As Object)
                Me._D26 = value
            End Set
        End Property

        '''<summary>
        '''Value from D27
        '''</summary>
        Private _D27 As Object
        Public Property D27() As Object
            Get
                return Me._D27
            End Get
            Set(value As Object)
                Me._D27 = value
            End Set
        End Property

        '''<summary>
        '''Value from D28
        '''</summary>
        Private _D28 As Object
        Public Property D28() As Object
            Get
                return Me._D28
            End Get
            Set(value As Object)
                Me._D28 = value
            End Set
        End Property

        '''<summary>
        '''Value from D29
        '''</summary>
        Private _D29 As Object
        Public Property D29() As Object
            Get
                return Me._D29
            End Get
            Set(value As Object)
                Me._D29 = value
            End Set
        End Property

        '''<summary>
        '''Value from D30
        '''</summary>
        Private _D30 As Object
        Public Property D30() As Object
            Get
                return Me._D30
            End Get
            Set(value As Object)
                Me._D30 = value
            End Set
        End Property

        '''<summary>
        '''Value from D31
        '''</summary>
        Private _D31 As Object
        Public Property D31() As Object
            Get
                return Me._D31
            End Get
            Set(value As Object)
                Me._D31 = value
            End Set
        End Property

        '''<summary>
        '''Value from MonthTotal
        '''</summary>
        Private _MonthTotal As Object
        Public Property MonthTotal() As Object
            Get
                return Me._MonthTotal
            End Get
            Set(value As Object)
                Me._MonthTotal = value
            End Set
        End Property
    End Class

    Public NotInheritable Class LeaveList
        Inherits List(Of 월간연차현황LeaveRow)

        Public Sub Fill(table As DataTable)
            Me.Clear
            If (Not (table) Is Nothing) Then
                For Each row As DataRow In table.Rows
                    Dim item = New 월간연차현황LeaveRow
                    If table.Columns.Contains("No")
                        Dim value = row("No")
                        If Not IsDBNull(value)
                            item.No = value
                        End If
                    End If
                    If table.Columns.Contains("Name")
                        Dim value = row("Name")
                        If Not IsDBNull(value)
                            item.Name = value
                        End If
                    End If
                    If table.Columns.Contains("Rank")
                        Dim value = row("Rank")
                        If Not IsDBNull(value)
                            item.Rank = value
                        End If
                    End If
                    If table.Columns.Contains("JoinDate")
                        Dim value = row("JoinDate")
                        If Not IsDBNull(value)
                            item.JoinDate = value
                        End If
                    End If
                    If table.Columns.Contains("Tenure")
                        Dim value = row("Tenure")
                        If Not IsDBNull(value)
                            item.Tenure = value
                        End If
                    End If
                    If table.Columns.Contains("Accrued")
                        Dim value = row("Accrued")
                        If Not IsDBNull(value)
                            item.Accrued = value
                        End If
                    End If
                    If table.Columns.Contains("Used")
                        Dim value = row("Used")
                        If Not IsDBNull(value)
                            item.Used = value
                        End If
                    End If
                    If table.Columns.Contains("Remain")
                        Dim value = row("Remain")
                        If Not IsDBNull(value)
                            item.Remain = value
                        End If
                    End If
                    If table.Columns.Contains("Carry")
                        Dim value = row("Carry")
                        If Not IsDBNull(value)
                            item.Carry = value
                        End If
                    End If
                    If table.Columns.Contains("D1")
                        Dim value = row("D1")
                        If Not IsDBNull(value)
                            item.D1 = value
                        End If
                    End If
                    If table.Columns.Contains("D2")
                        Dim value = row("D2")
                        If Not IsDBNull(value)
                            item.D2 = value
                        End If
                    End If
                    If table.Columns.Contains("D3")
                        Dim value = row("D3")
                        If Not IsDBNull(value)
                            item.D3 = value
                        End If
                    End If
                    If table.Columns.Contains("D4")
                        Dim value = row("D4")
                        If Not IsDBNull(value)
                            item.D4 = value
                        End If
                    End If
                    If table.Columns.Contains("D5")
                        Dim value = row("D5")
                        If Not IsDBNull(value)
                            item.D5 = value
                        End If
                    End If
                    If table.Columns.Contains("D6")
                        Dim value = row("D6")
                        If Not IsDBNull(value)
                            item.D6 = value
                        End If
                    End If
                    If table.Columns.Contains("D7")
                        Dim value = row("D7")
                        If Not IsDBNull(value)
                            item.D7 = value
                        End If
                    End If
                    If table.Columns.Contains("D8")
                        Dim value = row("D8")
                        If Not IsDBNull(value)
                            item.D8 = value
                        End If
                    End If
                    If table.Columns.Contains("D9")
                        Dim value = row("D9")
                        If Not IsDBNull(value)
                            item.D9 = value
                        End If
                    End If
                    If table.Columns.Contains("D10")
                        Dim value = row("D10")
                        If Not IsDBNull(value)
                            item.D10 = value
                        End If
                    End If
                    If table.Columns.Contains("D11")
                        Dim value = row("D11")
                        If Not IsDBNull(value)
                            item.D11 = value
                        End If
                    End If
                    If table.Columns.Contains("D12")
                        Dim value = row("D12")
                        If Not IsDBNull(value)
                            item.D12 = value
                        End If
                    End If
                    If table.Columns.Contains("D13")
                        Dim value = row("D13")
                        If Not IsDBNull(value)
                            item.D13 = value
                        End If
                    End If
                    If table.Columns.Contains("D14")
                        Dim value = row("D14")
                        If Not IsDBNull(value)
                            item.D14 = value
                        End If
                    End If
                    If table.Columns.Contains("D15")
                        Dim value = row("D15")
                        If Not IsDBNull(value)
                            item.D15 = value
                        End If
                    End If
                    If table.Columns.Contains("D16")
                        Dim value = row("D16")
                        If Not IsDBNull(value)
                            item.D16 = value
                        End If
                    End If
                    If table.Columns.Contains("D17")
                        Dim value = row("D17")
                        If Not IsDBNull(value)
                            item.D17 = value
                        End If
                    End If
                    If table.Columns.Contains("D18")
                        Dim value = row("D18")
                        If Not IsDBNull(value)
                            item.D18 = value
                        End If
                    End If
                    If table.Columns.Contains("D19")
                        Dim value = row("D19")
                        If Not IsDBNull(value)
                            item.D19 = value
                        End If
                    End If
                    If table.Columns.Contains("D20")
                        Dim value = row("D20")
                        If Not IsDBNull(value)
                            item.D20 = value
                        End If
                    End If
                    If table.Columns.Contains("D21")
                        Dim value = row("D21")
                        If Not IsDBNull(value)
                            item.D21 = value
                        End If
                    End If
                    If table.Columns.Contains("D22")
                        Dim value = row("D22")
                        If Not IsDBNull(value)
                            item.D22 = value
                        End If
                    End If
                    If table.Columns.Contains("D23")
                        Dim value = row("D23")
                        If Not IsDBNull(value)
                            item.D23 = value
                        End If
                    End If
                    If table.Columns.Contains("D24")
                        Dim value = row("D24")
                        If Not IsDBNull(value)
                            item.D24 = value
                        End If
                    End If
                    If table.Columns.Contains("D25")
                        Dim value = row("D25")
                        If Not IsDBNull(value)
                            item.D25 = value
                        End If
                    End If
                    If table.Columns.Contains("D26")
                        Dim value = row("D26")
                        If Not IsDBNull(value)
                            item.D26 = value
                        End If
                    End If
                    If table.Columns.Contains("D27")
                        Dim value = row("D27")
                        If Not IsDBNull(value)
                            item.D27 = value
                        End If
                    End If
                    If table.Columns.Contains("D28")
                        Dim value = row("D28")
                        If Not IsDBNull(value)
                            item.D28 = value
                        End If
                    End If
                    If table.Columns.Contains("D29")
                        Dim value = row("D29")
                        If Not IsDBNull(value)
                            item.D29 = value
                        End If
                    End If
                    If table.Columns.Contains("D30")
                        Dim value = row("D30")
                        If Not IsDBNull(value)
                            item.D30 = value
                        End If
                    End If
                    If table.Columns.Contains("D31")
                        Dim value = row("D31")
                        If Not IsDBNull(value)
                            item.D31 = value
                        End If
                    End If
                    If table.Columns.Contains("MonthTotal")
                        Dim value = row("MonthTotal")
                        If Not IsDBNull(value)
                            item.MonthTotal = value
                        End If
                    End If
                    Me.Add(item)
                Next
            End If
        End Sub
    End Class
End Class
End Namespace
