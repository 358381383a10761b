''' <summary>
''' 주 창(MDI) : 메뉴, 툴바, 단축키로 화면을 MDI 자식으로 연다(메뉴 글에 중복실행가능이 없으면 한 개만).
''' 이 코드에 화면이 없는 메뉴(구매발주, 생산의뢰, 생산완료, 매입, 반품, 입금, 출금, 월간 품목 수불 조회 ...)는
''' 처리기만 있고 아무것도 열지 않는다. 거래처 목록과 업무종합은 fmMain.2.vb, fmMain.3.vb.
''' </summary>
Public Class fmMain

    Private Sub fmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The toolbar is shown when the registry value is missing, because the default is "1".
        mnuViewToolbar.Checked = (Reg_Get_Value(REGKEY_REGISTRYPATH, REGKEY_APPNAME, REGKEY_VIEW_TOOLBAR, "1") = "1")
        tsButton.Visible = mnuViewToolbar.Checked
        ' The company and overview panels are shown first, and the MDI area is hidden.
        Call MdiAreaShow(False)

        ' These also run again after a re-login, through fmLogin_FormClosed.
        Call ClientListLoad()
        Call TotalInfoLoad()
    End Sub

    ''' <summary>화면을 MDI 자식으로 띄운다. 기본 인스턴스를 쓰므로 이미 열려 있으면 그 화면이 앞으로 온다.</summary>
    Private Sub ShowMdiChild(ByVal fm As Form)
        ' The panels are hidden before the child is shown, since both fill the same area.
        Call MdiAreaShow(True)
        ' MdiParent is only unset the first time a form instance is opened. The Disposed handler
        ' is therefore attached once per instance, not on every open.
        If fm.MdiParent Is Nothing Then
            fm.MdiParent = Me
            AddHandler fm.Disposed, AddressOf MdiChild_Disposed
        End If
        fm.Show()
        ' A minimized child is restored so that Activate shows it.
        If fm.WindowState = FormWindowState.Minimized Then fm.WindowState = FormWindowState.Normal
        fm.Activate()
    End Sub

    ''' <summary>마지막 자식 화면이 닫히면(화면들은 닫을 때 Dispose 한다) 거래처/업무종합 판을 다시 보인다.</summary>
    Private Sub MdiChild_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Once the main form itself is disposed, its controls must not be touched.
        If Me.IsDisposed Then Exit Sub
        ' The disposing form can still be listed in MdiChildren, hence the f Is sender test. When
        ' no other live child is left, the panels return.
        If Me.MdiChildren.All(Function(f) f Is sender OrElse f.IsDisposed) Then Call MdiAreaShow(False)
    End Sub

    ''' <summary>거래처/업무종합 판과 자식 화면 자리(MdiClient)는 같은 곳을 채우므로 한쪽만 보인다.</summary>
    Private Sub MdiAreaShow(ByVal bChild As Boolean)
        SplitContainer1.Visible = Not bChild
        ' First() needs an MdiClient among the form's controls, so the form must stay an MDI
        ' container.
        Me.Controls.OfType(Of MdiClient)().First().Visible = bChild
    End Sub

    ''' <summary>F7 : 보이는 거래처 목록의 검색명으로. 자식 화면이 떠 있으면 F7 은 그 화면의 것이다.</summary>
    Private Sub fmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' While the child area is shown, F7 is left to the child screen.
        If SplitContainer1.Visible = False Then Exit Sub
        Select Case e.KeyCode
            Case Keys.F7
                ' On any other tab (업무종합) F7 does nothing.
                Select Case tabClientType.SelectedIndex
                    Case 0 : txtFindList1.Focus()
                    Case 1 : txtFindList2.Focus()
                End Select
        End Select
    End Sub

    '****************************************************************************************************************************************
    ' 프로그램
    '****************************************************************************************************************************************
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    ''' <summary>열린 화면을 닫고 로그인 창을 다시 띄운다. 로그인하지 않고 닫으면 프로그램을 끝낸다.</summary>
    Private Sub mnuLogoff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogoff.Click
        For Each fm As Form In Me.MdiChildren
            fm.Close()
        Next
        ' If any child is still open, for example because it cancelled its own closing, the logoff
        ' stops here.
        If Me.MdiChildren.Length > 0 Then Exit Sub

        ' Reset before the login window is shown, so closing it without a successful login ends
        ' the program at fmLogin_FormClosed.
        LoginTryResult = False
        Me.Hide()
        ' The handler removes itself when it runs, so repeated logoffs never stack handlers.
        AddHandler fmLogin.FormClosed, AddressOf fmLogin_FormClosed
        fmLogin.Show()
    End Sub

    Private Sub fmLogin_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        RemoveHandler CType(sender, Form).FormClosed, AddressOf fmLogin_FormClosed
        If LoginTryResult = False Then
            Me.Close()
            Exit Sub
        End If
        ' 다른 사용자로 들어왔으므로 목록을 새로 읽는다.
        Call fmMain_Load(sender, e)
    End Sub

    '****************************************************************************************************************************************
    ' 전표 업무 : 화면이 있는 것
    '****************************************************************************************************************************************
    ''' <summary>매출 전표(거래명세서) : formSend* 로 넘어온 거래처(새 전표)나 전표번호를 MenuCalled 가 연다.</summary>
    Friend Sub mnuSlipJob_Mech_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSlipJob_Mech.Click, tsSlipMech.Click, lblDetail매출.Click
        ' The child is shown first, then MenuCalled receives the original sender, such as the
        ' context menu item in the company list.
        Call ShowMdiChild(fmSlipMech)
        fmSlipMech.MenuCalled(sender, e)
    End Sub

    Private Sub mnuSlipJob_ElectioncBallastUsage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSlipJob_ElectioncBallastUsage.Click, ctmnuSlipJob_ElectioncBallastUsage.Click
        Call ShowMdiChild(fmSlipElectronicballastUsage)
    End Sub

    Private Sub mnuSlipJob_매출공제_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSlipJob_매출공제.Click
        Call ShowMdiChild(fmSlipMechDC)
    End Sub

    Private Sub mnuSlipJob_매입공제_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSlipJob_매입공제.Click
        Call ShowMdiChild(fmSlipMeipDC)
    End Sub

    Private Sub mnuSlipJob_QCAS접수처리_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSlipJob_QCAS접수처리.Click
        Call ShowMdiChild(fmSlipQcAs)
    End Sub

    '****************************************************************************************************************************************
    ' 전표 업무 : 이 코드에 화면이 없는 것. 다른 화면이 부르므로 처리기는 있고, 넘어온 값은 다음 화면이 잘못 쓰지 않게 비운다.
    '****************************************************************************************************************************************
    Friend Sub mnuSlipJob_ProductionRequest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSlipJob_ProductionReques.Click
        ' Nothing is opened. Only the shared formSend values are emptied.
        Call ClearFormSendValues()
    End Sub

    Friend Sub mnuSlipJob_ProductionRequestComplete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSlipJob_ProductionRequestComplete.Click
        Call ClearFormSendValues()
    End Sub

    Friend Sub mnuSlipJob_BuyOrder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSlipJob_BuyOrder.Click
        Call ClearFormSendValues()
    End Sub

    Friend Sub mnuSlipJob_Meip_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSlipJob_Meip.Click, tsSlipMeip.Click
        Call ClearFormSendValues()
    End Sub

    Friend Sub mnuSlipJob_ReturnMech_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSlipJob_ReturnMech.Click
        Call ClearFormSendValues()
    End Sub

    Friend Sub mnuSlipJob_MoneyIN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSlipJob_MoneyIN.Click, tsSlipMoneyIn.Click
        Call ClearFormSendValues()
    End Sub

    Friend Sub mnuSlipJob_MoneyOUT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSlipJob_MoneyOUT.Click, tsSlipMoneyOut.Click
        Call ClearFormSendValues()
    End Sub

    ''' <summary>월간 품목 수불 조회 : 화면이 없다. SendValue1..4 (년, 월-1, 품목코드, 품명)를 비운다.</summary>
    Friend Sub mnu기간별품목재고수불_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu기간별품목재고수불.Click
        Call InitSendValue()
    End Sub

    ''' <summary>
    ''' Empties every formSend value, so a screen opened later does not pick up a company or slip
    ''' left over from an earlier call.
    ''' </summary>
    Private Sub ClearFormSendValues()
        formSendKey = ""
        formSendName = ""
        formSendSlipDate = ""
        formSendSlipNo = ""
        formSendSlipSubKey = ""
        formSendSlipGdsCode = ""
    End Sub

    '****************************************************************************************************************************************
    ' 보고서, 기초자료, 설정/도구
    '****************************************************************************************************************************************
    Private Sub mnu조건조회보고서_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu조건조회보고서.Click, lbl조건조회.Click
        Call ShowMdiChild(fmCustomConditionReport)
    End Sub

    Private Sub mnu품목별년간재고수불_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu품목별년간재고수불.Click
        Call ShowMdiChild(fmGdsStockYearMonthHistory)
    End Sub

    Private Sub mnuBasicInfo_Gds_Config_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBasicInfo_Gds_Config.Click, tsConfigGds.Click
        Call ShowMdiChild(fmInfoGds)
    End Sub

    Private Sub mnuBasicJobInfoJego_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBasicJobInfoJego.Click
        Call ShowMdiChild(fmInfoBaseGdsStock)
    End Sub

    Private Sub mnuBasicJobInfoPartsJego_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBasicJobInfoPartsJego.Click
        Call ShowMdiChild(fmInfoBaseGdsPartsStock)
    End Sub

    Private Sub mnuBasicJobInfoMisu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBasicJobInfoMisu.Click
        Call ShowMdiChild(fmInfoBaseMisu)
    End Sub

    Private Sub mnuRegSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegSite.Click
        Call ShowMdiChild(fmRegSite)
    End Sub

    Private Sub mnuXlsToDb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuXlsToDb.Click
        Call ShowMdiChild(fmInputXlsToDb)
    End Sub

    ''' <summary>DB서버 설정은 저장 후 닫히는 대화상자다.</summary>
    Private Sub mnuBasicConfig_DB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBasicConfig_DB.Click
        ' ShowDialog blocks until the dialog is closed.
        fmChangeDbPath.ShowDialog()
    End Sub

    Private Sub mnuViewToolbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewToolbar.Click
        tsButton.Visible = mnuViewToolbar.Checked
        ' Stored as "1" or "0", which is the form fmMain_Load reads back at startup.
        Reg_Set_Value(REGKEY_REGISTRYPATH, REGKEY_APPNAME, REGKEY_VIEW_TOOLBAR, IIf(mnuViewToolbar.Checked, "1", "0"))
    End Sub

    Private Sub tsCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCascade.Click
        ' Arranges the open child screens in a cascade.
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub
End Class
