Option Compare Text

''' <summary>
''' 触摸屏零售上边的小类按钮(Btn.Text 为小类名称)
''' </summary>
Public Class uc_lb_min
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' Uses the same width and height settings as uc_lb_max, so large and small category
        ' buttons size alike.
        If LOC_Int_Qtls_Fun_Btn_TouchScreen_Width > 0 Then Me.Width = LOC_Int_Qtls_Fun_Btn_TouchScreen_Width
        If LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh > 0 Then Me.Height = LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh
    End Sub
End Class
