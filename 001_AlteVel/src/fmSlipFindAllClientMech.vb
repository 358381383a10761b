''' <summary>전체 매출처 검색(A/S 접수, 재고 조회에서 부름). 매출처 검색과 같다.</summary>
Public Class fmSlipFindAllClientMech
    Inherits fmSlipFindClientMech
End Class
