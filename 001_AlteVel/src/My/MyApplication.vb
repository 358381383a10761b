Namespace My
    Partial Friend Class MyApplication
        ''' <summary>로그인 성공 후 fmMain 을 주 창으로 연다. 주 창을 먼저 바꿔야 로그인 창을 닫아도 프로그램이 끝나지 않는다.</summary>
        Friend Sub OpenMainAfterLogin()
            MainForm = Global.AlteVel.fmMain
            Global.AlteVel.fmMain.Show()
        End Sub
    End Class
End Namespace
