''' <summary>
''' 주 창(MDI). 다른 화면이 fmMain 의 기본 인스턴스에서 부르는 메뉴 처리기.
''' 이 코드에 화면이 없는 메뉴(구매발주, 생산의뢰, 생산완료, 매입, 반품, 입금, 출금, 기간별 품목재고 수불)는 아무것도 열지 않는다.
''' </summary>
Public Class fmMain

    ''' <summary>매출 전표(거래명세서) : fmSlipMech 를 한 개만 열고 formSend* 로 넘어온 전표/거래처를 연다.</summary>
    Friend Sub mnuSlipJob_Mech_Click(sender As Object, e As EventArgs) Handles mnuSlipJob_Mech.Click
        If fmSlipMech.MdiParent Is Nothing Then fmSlipMech.MdiParent = Me
        fmSlipMech.Show()
        fmSlipMech.Activate()
        fmSlipMech.MenuCalled(sender, e)
    End Sub

    Friend Sub mnuSlipJob_ProductionRequest_Click(sender As Object, e As EventArgs) Handles mnuSlipJob_ProductionReques.Click
    End Sub

    Friend Sub mnuSlipJob_ProductionRequestComplete_Click(sender As Object, e As EventArgs) Handles mnuSlipJob_ProductionRequestComplete.Click
    End Sub

    Friend Sub mnuSlipJob_BuyOrder_Click(sender As Object, e As EventArgs) Handles mnuSlipJob_BuyOrder.Click
    End Sub

    Friend Sub mnuSlipJob_Meip_Click(sender As Object, e As EventArgs) Handles mnuSlipJob_Meip.Click
    End Sub

    Friend Sub mnuSlipJob_ReturnMech_Click(sender As Object, e As EventArgs) Handles mnuSlipJob_ReturnMech.Click
    End Sub

    Friend Sub mnuSlipJob_MoneyIN_Click(sender As Object, e As EventArgs) Handles mnuSlipJob_MoneyIN.Click
    End Sub

    Friend Sub mnuSlipJob_MoneyOUT_Click(sender As Object, e As EventArgs) Handles mnuSlipJob_MoneyOUT.Click
    End Sub

    Friend Sub mnu기간별품목재고수불_Click(sender As Object, e As EventArgs) Handles mnu기간별품목재고수불.Click
    End Sub
End Class
