''' <summary>
''' 매입처 검색. SendValue1 = 검색어. 선택하면 ReciveValue1 업체코드, 2 업체명, 6 담당자, 7 전화번호, 8 팩스.
''' </summary>
Public Class fmSlipFindClientMeip
    Inherits fmSlipFindClientMech

    Public Sub New()
        MyBase.New()
        ' Changes only the caption; the loading and selection flow is inherited.
        Me.Text = "매입처 검색"
    End Sub

    Protected Overrides Function FindSql() As String
        ' Column aliases match GridColumns below, since the inherited search copies reader fields
        ' into the grid by name.
        Return "SELECT 업체코드, 업체명, ISNULL(담당자,'') AS 담당자, ISNULL(전화번호,'') AS 전화번호, ISNULL(팩스,'') AS 팩스 " &
               "FROM 업체코드 WHERE 업체코드 LIKE @LIKEKEY OR 업체명 LIKE @LIKEKEY ORDER BY 업체명"
    End Function

    Protected Overrides Function GridColumns() As String()
        Return {"업체코드", "업체명", "담당자", "전화번호", "팩스"}
    End Function

    Protected Overrides Sub SetReciveValue()
        ' Fills slots 1, 2, 6, 7 and 8, a different layout from the base form's.
        ReciveValue1 = fGrid(fGrid.Row, "업체코드")
        ReciveValue2 = fGrid(fGrid.Row, "업체명")
        ReciveValue6 = fGrid(fGrid.Row, "담당자")
        ReciveValue7 = fGrid(fGrid.Row, "전화번호")
        ReciveValue8 = fGrid(fGrid.Row, "팩스")
    End Sub
End Class
