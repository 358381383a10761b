''' <summary>
''' 거래처의 생산의뢰서 검색. SendValue1 = 매출처 코드. 선택하면 ReciveValue1 = 생산의뢰 번호.
''' </summary>
Public Class fmFindProductionRequestByClientNo
    Inherits fmSlipFindClientMech

    ''' <summary>
    ''' The form text and label caption are set after MyBase.New(), so they replace whatever the
    ''' base constructor set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Text = "생산의뢰서 검색"
        Me.Label1.Text = "매출처 코드"
    End Sub

    ''' <summary>
    ''' Rows are newest first; two requests on the same 작성일자 are ordered by the higher Number first.
    ''' </summary>
    Protected Overrides Function FindSql() As String
        Return "SELECT Number, 작성일자, ISNULL(현장명,'') AS 현장명, 납기 FROM 생산의뢰 WHERE 업체code = @KEY ORDER BY 작성일자 DESC, Number DESC"
    End Function

    Protected Overrides Function GridColumns() As String()
        Return {"Number", "작성일자", "현장명", "납기"}
    End Function

    ''' <summary>
    ''' Reads Number from the grid's current row, so the grid must have a column with that name.
    ''' </summary>
    Protected Overrides Sub SetReciveValue()
        ReciveValue1 = fGrid(fGrid.Row, "Number")
    End Sub
End Class
