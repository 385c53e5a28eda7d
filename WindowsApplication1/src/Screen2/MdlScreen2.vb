Option Compare Text

Namespace Screen2
    ''' <summary>
    ''' 前台零售的第二屏(顾客看的副屏):显示购物清单、合计金额，空闲时轮播广告图片。
    ''' </summary>
    Module MdlScreen2

        ''' <summary>
        ''' 当前打开的第二屏窗体，没有打开时为 Nothing
        ''' </summary>
        Public Fscreen2 As frmscreen2 = Nothing

        ''' <summary>
        ''' 按设置(LOC_Int_Screen2_Disp)在第二个显示器上打开副屏；只有一个显示器时不打开
        ''' </summary>
        Public Sub Disp_Screen2(ByVal Fqt As frmqt)
            ' Opens the customer-facing form filling the first non-primary display, or brings
            ' forward the one already open; it shares the retail form's grid data and starts the
            ' retail form's advert timer.
            If LOC_Int_Screen2_Disp = 0 Then Exit Sub
            If Screen.AllScreens.Length < 2 Then Exit Sub
            If Not IsNothing(Fscreen2) AndAlso Not Fscreen2.IsDisposed Then
                Fscreen2.Activate()
                Exit Sub
            End If
            Dim Scr As Screen = Nothing
            For Each s As Screen In Screen.AllScreens
                If Not s.Primary Then Scr = s : Exit For
            Next
            If IsNothing(Scr) Then Exit Sub

            Fscreen2 = New frmscreen2
            Fscreen2.StartPosition = FormStartPosition.Manual
            Fscreen2.Bounds = Scr.Bounds
            ' Sharing the DataSource shows the same rows as the retail grid, while the total label
            ' is only a copy of the text at this moment.
            Fscreen2.DGV.DataSource = Fqt.DGV.DataSource
            Fscreen2.lbhjje.Text = "￥" & Fqt.txthjje.Text
            Fscreen2.Show()
            '进入零售若干分钟后开始在第二屏显示广告
            If LOC_Int_Screen2_formJqToDispGG > 0 Then
                ' The setting is in minutes, e.g. 5 gives 300000 ms; at 0 or below the timer keeps
                ' its existing interval.
                Fqt.Timerqt2_disp_GG.Interval = LOC_Int_Screen2_formJqToDispGG * 60000
            End If
            Fqt.Timerqt2_disp_GG.Enabled = True
        End Sub

    End Module
End Namespace
