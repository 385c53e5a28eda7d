Option Compare Text

' UC_input_key.录入设置.vb calls MyProg.Mdl_读系统表.write_gsxx_simp_para(...). The settings module
' Mdl_读系统表 (Mdl_读系统表.默认初值.vb … Mdl_读系统表.表格列格式.vb) is at the root of the project, so this module
' gives the MyProg-qualified name and hands on to it. It also holds the document-input settings
' that UC_input_key and frmdoc_yw_add use but that no other module declares.

Namespace MyProg
Module Mdl_读系统表
    ''' <summary>
    ''' 单据录入商品时是否录入货架号：1-要求录入，0-不录入
    ''' </summary>
    Public Loc_int_input_hjh As Integer = 0
    ''' <summary>
    ''' 批发单退货数量超过可退数时：1-提醒，0-不提醒
    ''' </summary>
    Public Loc_int_input_SlUpThSL_Prompt_pfd As Integer = 1
    ''' <summary>
    ''' 进货单退货数量超过可退数时：1-提醒，0-不提醒
    ''' </summary>
    Public Loc_int_input_SlUpThSL_Prompt_jhd As Integer = 1
    ''' <summary>
    ''' 输入款号时自动新增商品的业务类型，用逗号分隔
    ''' </summary>
    Public LOC_Str_Input_Khao_NewSp_Ywlx As String = ""

    ''' <summary>
    ''' 写系统表(新系统信息)里的参数，同 Mdl_读系统表.write_gsxx_simp_para
    ''' </summary>
    Public Function write_gsxx_simp_para(ByVal Para_name As String, ByVal Para_Val As String) As Boolean
        Return Global.WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para(Para_name, Para_Val)
    End Function

    ''' <summary>
    ''' 读取上面几项单据录入设置(读系统参数时调用)；没有保存过的取默认值
    ''' </summary>
    Public Sub Read_gsxx_Input_Para()
        Dim V As String
        V = Global.WindowsApplication1.Mdl_读系统表.Read_gsxx_simp_para("单据录入商品_录入货架号")
        Loc_int_input_hjh = IIf(V = "", 0, Val(V))
        V = Global.WindowsApplication1.Mdl_读系统表.Read_gsxx_simp_para("单据录入商品_批发单_退货数超过可退数")
        Loc_int_input_SlUpThSL_Prompt_pfd = IIf(V = "", 1, Val(V))
        V = Global.WindowsApplication1.Mdl_读系统表.Read_gsxx_simp_para("单据录入商品_进货单_退货数超过可退数")
        Loc_int_input_SlUpThSL_Prompt_jhd = IIf(V = "", 1, Val(V))
        LOC_Str_Input_Khao_NewSp_Ywlx = Global.WindowsApplication1.Mdl_读系统表.Read_gsxx_simp_para("输入款号新增商品")
        If LOC_Str_Input_Khao_NewSp_Ywlx Is Nothing Then LOC_Str_Input_Khao_NewSp_Ywlx = ""
    End Sub
End Module
End Namespace
