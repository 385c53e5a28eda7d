' Holds the program-wide enums, file paths, update-server settings, timeouts, limits, colours and
' print separators as module-level values, so code in the MyVal namespace can read them without
' naming the module. The path fields are built from the program's startup folder when the module
' first initializes, and later fields concatenate earlier ones. Module fields initialize top to
' bottom, so those later fields depend on declaration order. Option Compare Text makes string
' comparisons in this file case-insensitive.
Option Compare Text

Namespace MyVal
Module Mdl_全局常量
    '输入重复商品处理方式
    Public Enum Con_In_Samp_Sp_Proc_RetVal
        ''' <summary>
        ''' Only the first member has an explicit value and the rest count up from it, so
        ''' Replace_Val is 2, Add_NewRow is 3 and Prompt is 6.
        ''' </summary>
        Add_Val = 1
        Replace_Val
        Add_NewRow
        Skip_Simp
        Skip_all
        Prompt
    End Enum
    '单据行改变类型
    Public Enum Con_Row_Proc_Mode
        AddRow = 1
        DelRow = 2
        ChgRow = 3
        ClsAllRow = 4
        RepComputYsYfZk = 5
    End Enum
    '提示音类型
    Public Enum Con_SoundType
        Open_Cash = 1
        Input_Sp_Success = 2
        Input_Sp_Err = 3
        Jywc = 4
        Other = 5
    End Enum
    '轻条件检索类型
    Public Enum Con_QTJS_Type
        LsJs = 1
        HyJfhg = 2
        SouDjTh = 3
    End Enum

    Public OCEAN_http_url As String = "www.softvendor.example"
    Public OCEAN_ftp_ftppath As String = "ftp://update.softvendor.example/progam/"
    Public OCEAN_ftp_userid As String = "ftpuser"
    Public OCEAN_ftp_ftppw As String = "<FTP_PASSWORD>"
    Public OCEAN_ftp_VerInfoFileName As String = "update_fx.txt"
    Public OCEAN_ftp_softname As String = "fzsale.exe"
    Public OCEAN_ftp_startpath As String = System.Windows.Forms.Application.StartupPath
    ''' <summary>
    ''' Needs OCEAN_ftp_ftppath and OCEAN_ftp_VerInfoFileName to be set first; if this line moved
    ''' above them, it would join empty values.
    ''' </summary>
    Public OCEAN_ftp_listupdate As String = OCEAN_ftp_ftppath & OCEAN_ftp_VerInfoFileName
    Public OCEAN_ftp_updatepath As String = OCEAN_ftp_startpath & "\update"
    ''' <summary>
    ''' The local version file sits directly in the startup folder, beside the update subfolder
    ''' built just above.
    ''' </summary>
    Public OCEAN_ftp_LocalVerInfoFileName As String = OCEAN_ftp_startpath & "\" & OCEAN_ftp_VerInfoFileName

    Public Structure return_ocean_ftp_sql_http_para_eventtype
        ''' <summary>
        ''' These structures only group string constants, and their instances carry no data.
        ''' </summary>
        Public Const softopen = "softopen"
        Public Const softup = "softup"
    End Structure

    Public Structure return_ocean_ftp_sql_http_para_no_use_proc_mode
        Public Const noproc = "noproc"
        Public Const endsoft = "endsoft"
        Public Const breakfunction = "breakfunction"
    End Structure

    Public TimeOut_Connect As Integer = 20 '(20) 
    Public TimeOut_CommandTimeout As Integer = 240 '(240)
    Public Col_Order_Fn As String = Application.StartupPath & "\col_order.mdb"
    Public Con_商品信息格式范例文件 As String = Application.StartupPath & "\商品信息格式范例.xls"
    Public Con_客户信息格式范例文件 As String = Application.StartupPath & "\客户信息格式范例.xls"
    Public Con_供应商信息格式范例文件 As String = Application.StartupPath & "\供应商信息格式范例.xls"
    Public Con_会员信息格式范例文件 As String = Application.StartupPath & "\会员信息格式范例.xls"
    ''' <summary>
    ''' Con_NotStr holds the same digits as text, so keep the two equal when changing either.
    ''' </summary>
    Public Con_NotVal As Decimal = -987654321
    Public Con_NotStr As String = "-987654321"

    'DGVFONT
    Public Default_Dgv_Font As System.Drawing.Font = _
New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular)
    '重定价颜色
    Public Con_Color_Zfdj As System.Drawing.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Public Con_Color_THdj_Forecolor As System.Drawing.Color = System.Drawing.Color.Red

    Public Sys_Mdb_PathFilename As String = Application.StartupPath & "\fzsys.mdb" '系统信息数据库
    Public Main_Mdb_Filename As String = "fzdb.mdb"
    Public Main_Mdb_EMP_Filename As String = "fzdb_emp.mdb"
    Public Row_Color_Fsl As System.Drawing.Color = System.Drawing.Color.Red
    Public Row_Color_Zsl As System.Drawing.Color = System.Drawing.Color.Black
    Public OC_pass As Integer = 916
    ''' <summary>
    ''' CDate parses these year-month-day strings into a fixed date range, and the pair of values
    ''' below gives a symmetric range of plus or minus 99999999.
    ''' </summary>
    Public OC_Min_Date As Date = CDate("1901-01-01")
    Public OC_Max_Date As Date = CDate("2999-01-01")
    Public OC_Max_Val As Decimal = 99999999
    Public OC_Min_Val As Decimal = -99999999
    Public Prn_FGX As String = "------------------------"
    Public Prn_FGX2 As String = "========================="
    Public OC_DGV_Row13BackColor As Color = Color.Snow
    Public OC_CBJ_Xsd As String = "0.000000"
End Module
End Namespace
