Option Compare Text

' 加密狗(硬件锁)的检测。本机没有加密狗：检测总是找不到锁，锁序列号为空。

Namespace MyLiv
Module living
    ''' <summary>
    ''' Both fields start empty and change only in Check_Liv_Flag.
    ''' </summary>
    Private Liv_Flag As Boolean = False
    Private Dog_No As String = ""

    ''' <summary>
    ''' 加密狗的序列号，没有找到加密狗时为空字符串
    ''' </summary>
    Public ReadOnly Property DOG_Serieal_NO As String
        Get
            Return Dog_No
        End Get
    End Property

    ''' <summary>
    ''' 是否找到了加密狗
    ''' </summary>
    Public ReadOnly Property Liv_Found As Boolean
        Get
            Return Liv_Flag
        End Get
    End Property

    ''' <summary>
    ''' 检测加密狗是否存在(由 Timelivdog 定时调用)。ReCheck_Flag=True 时重新查找。
    ''' 本机没有加密狗驱动，查找总是失败：序列号置空，软件保持未注册状态。
    ''' </summary>
    Public Sub Check_Liv_Flag(ByVal ReCheck_Flag As Boolean)
        ' The check is skipped only when ReCheck_Flag is False, nothing has been found and there
        ' is no serial number. Otherwise Find_Dog runs again.
        If ReCheck_Flag = False And Liv_Flag = False And Dog_No = "" Then Exit Sub
        Liv_Flag = Find_Dog()
        ' The serial number is cleared whenever no lock is found.
        If Liv_Flag = False Then Dog_No = ""
    End Sub

    '查找加密狗：没有加密狗设备
    Private Function Find_Dog() As Boolean
        ' This is always False, so Liv_Found reads False after every check.
        Return False
    End Function
End Module
End Namespace
