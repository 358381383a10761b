''' <summary>전체 매입처 검색(A/S 접수에서 부름). 매입처 검색과 같다.</summary>
Public Class fmSlipFindAllClientMeip
    Inherits fmSlipFindClientMeip
End Class
