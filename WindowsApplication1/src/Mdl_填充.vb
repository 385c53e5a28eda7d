' Keeps module-level caches of named base settings and copies them into WinForms ComboBoxes. The
' cached lists include settlement methods, stores, units, brands, employee numbers, and customer
' and supplier number/name pairs. SysVal_read loads these caches through Read_info_RetTOarr,
' Class_Kh, Class_GYS and Mdl_相关函数_员工, either all at once or one label at a time. It must run
' before any Fill_ method that reads the same array, because those methods call GetUpperBound on
' it and a Nothing array throws. The store and warehouse fillers filter entries with OC_Check_Ygqx
' permission strings and then pick a default from the current store or the per-document-type
' default names in Mdl_全局变量. Option Compare Text makes every = string comparison in the module
' ignore case, including the label checks in SysVal_read and the item checks on combos.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Module Mdl_填充
    ''' <summary>
    ''' Pairs a warehouse name with a store name; the warehouse fillers read only CkName, and
    ''' defaults are matched against it ignoring case.
    ''' </summary>
    Public Structure SysVal_Ck
        Dim CkName As String
        Dim StoreName As String
    End Structure
    ''' <summary>
    ''' The arrays below are shared caches read by the Fill_ methods; each must be assigned before
    ''' its filler runs, while a zero-length array gives GetUpperBound -1 so the loop body never
    ''' runs and the combo stays empty.
    ''' </summary>
    Public Sysval_Ysz_Info() As Sysval_Ysz
    Public Sysval_Cmz_Info() As Sysval_Cmz
    Public SysVal_Spjj_name() As String
    Public SysVal_Qtsx_name() As String
    ''' <summary>
    ''' Settlement-method names; Fill_JSFS copies them in order and also searches them for the
    ''' per-document-type default.
    ''' </summary>
    Public SysVal_Jsfs_name() As String
    ''' <summary>
    ''' Read by Fill_Ck, Fill_Ck_AllCk, Fill_Ck_yw and Fill_Ck_Set_Default, which all walk it in
    ''' index order.
    ''' </summary>
    Public SysVal_Ck_Info() As SysVal_Ck
    Public SysVal_Ys_Info() As sysval_bh_mc
    Public SysVal_Cm_Info() As sysval_bh_mc
    ''' <summary>
    ''' Store names, refreshed by the 门店名称 branch of SysVal_read and filtered by permission in
    ''' Fill_StoreName.
    ''' </summary>
    Public SysVal_Store_name() As String
    Public SysVal_Jqbh_name() As String
    Public SysVal_Dw_name() As String
    Public SysVal_Hjh_name() As String
    Public SysVal_Cd_name() As String
    Public SysVal_Pp_name() As String
    Public SysVal_Xydj_name() As String
    Public SysVal_Jyfw_name() As String
    Public SysVal_Hkjsfs_name() As String
    Public SysVal_Fhfs_name() As String
    Public SysVal_Ywdjbz_name() As String
    Public SysVal_Splb_name() As String
    Public SysVal_Gyslb_name() As String
    Public SysVal_Khlb_name() As String
    Public SysVal_Srlb_name() As String
    Public SysVal_Fylb_name() As String
    Public SysVal_Hylb_name() As String
    ''' <summary>
    ''' Employee numbers from Get_ygxx_gh_To_Arr; Fill_Yggh lists them all, while
    ''' Fill_Yggh_Only_StoreName asks for one store's numbers instead of using this cache.
    ''' </summary>
    Public SysVal_Yggh_name() As String
    '公司  各种基础设置   ********************必须要将各种基础设置提到 公司里面 及收集所有分公司的基础设置具有相关业务唯一性
    Public SysVal_Khinfo() As ComboboxBhMc.Struct_BhMc
    ''' <summary>
    ''' Supplier number/name pairs built by Class_GYS.Get_gysxx_To_structBhMc; Fill_gys_Cmb_bh_mc
    ''' spreads them over two combos.
    ''' </summary>
    Public SysVal_Gysinfo() As ComboboxBhMc.Struct_BhMc
    ''' <summary>
    ''' A group name mc with its member values in cm; Fill_Cmz lists only mc.
    ''' </summary>
    Public Structure Sysval_Cmz
        Dim mc As String
        Dim cm() As String
    End Structure
    ''' <summary>
    ''' A group name mc with its member values in ys; Fill_Ysz lists only mc.
    ''' </summary>
    Public Structure Sysval_Ysz
        Dim mc As String
        Dim ys() As String
    End Structure
    ''' <summary>
    ''' Number/name pair; Fill_Ys and Fill_Cm show only mc, so a caller mapping a selection back to
    ''' bh uses the combo index, which equals the array index because nothing else is added.
    ''' </summary>
    Public Structure sysval_bh_mc
        Dim bh As String
        Dim mc As String
    End Structure
    ''' <summary>
    ''' Each simple Fill_ routine here clears the combo first and then adds every element of its
    ''' cache in index order, so calling it again after a refresh replaces the list rather than
    ''' appending to it.
    ''' </summary>
    Public Sub Fill_Qtsx(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Qtsx_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Qtsx_name(i))
        Next
    End Sub
    ''' <summary>
    ''' Fixed two-entry list, so index 0 is 记忆价格 (remember the price) and index 1 is 不记忆 (do not
    ''' remember).
    ''' </summary>
    Public Sub Fill_JgType(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        cmb.Items.Add("记忆价格")
        cmb.Items.Add("不记忆")
    End Sub
    Public Sub Fill_jqbh(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Jqbh_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Jqbh_name(i))
        Next

    End Sub
    Public Sub Fill_hylb(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Hylb_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Hylb_name(i))
        Next

    End Sub
    Public Sub Fill_Dw(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Dw_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Dw_name(i))
        Next

    End Sub
    Public Sub Fill_Cd(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Cd_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Cd_name(i))
        Next

    End Sub
    Public Sub Fill_Ys(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Ys_Info.GetUpperBound(0)
            cmb.Items.Add(SysVal_Ys_Info(i).mc)
        Next


    End Sub
    Public Sub Fill_Cm(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Cm_Info.GetUpperBound(0)
            cmb.Items.Add(SysVal_Cm_Info(i).mc)
        Next

    End Sub
    Public Sub Fill_Pp(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Pp_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Pp_name(i))
        Next
    End Sub
    Public Sub Fill_spjj(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Spjj_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Spjj_name(i))
        Next
    End Sub
    Public Sub Fill_Hjh(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Hjh_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Hjh_name(i))
        Next

    End Sub
    Public Sub Fill_Xydj(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Xydj_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Xydj_name(i))
        Next
    End Sub
    Public Sub Fill_Jyfw(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Jyfw_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Jyfw_name(i))
        Next

    End Sub
    Public Sub Fill_Hkjsfs(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Hkjsfs_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Hkjsfs_name(i))
        Next
    End Sub
    Public Sub Fill_Fhfs(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Fhfs_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Fhfs_name(i))
        Next
    End Sub
    Public Sub Fill_Ywdjbz(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Ywdjbz_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Ywdjbz_name(i))
        Next
    End Sub
    Public Sub Fill_Splb(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Splb_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Splb_name(i))
        Next

    End Sub
    Public Sub Fill_Khlb(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Khlb_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Khlb_name(i))
        Next

    End Sub
    Public Sub Fill_Gyslb(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Gyslb_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Gyslb_name(i))
        Next

    End Sub
    Public Sub Fill_Srlb(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Srlb_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Srlb_name(i))
        Next

    End Sub
    Public Sub Fill_Fylb(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Fylb_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Fylb_name(i))
        Next

    End Sub
    Public Sub Fill_Yggh(ByRef cmb As System.Windows.Forms.ComboBox)
        cmb.Items.Clear()
        Dim i As Int32
        For i = 0 To SysVal_Yggh_name.GetUpperBound(0)
            cmb.Items.Add(SysVal_Yggh_name(i))
        Next
    End Sub
    ''' <summary>
    ''' Unlike Fill_Yggh, queries Get_StoreName_All_Gh for the numbers of StoreName on every call
    ''' instead of reading the SysVal_Yggh_name cache.
    ''' </summary>
    Public Sub Fill_Yggh_Only_StoreName(ByRef cmb As System.Windows.Forms.ComboBox, StoreName As String)
        cmb.Items.Clear()
        Dim i As Int32
        Dim strGhArr() As String = Nothing
        strGhArr = Mdl_相关函数_员工.Get_StoreName_All_Gh(StoreName, False)
        ' The combo was already cleared, so a Nothing result leaves it empty instead of throwing
        ' on GetUpperBound.
        If IsNothing(strGhArr) Then Exit Sub
        For i = 0 To strGhArr.GetUpperBound(0)
            cmb.Items.Add(strGhArr(i))
        Next

    End Sub
    ''' <summary>
    ''' Reloads caches from their sources. An empty Read_Val_Name runs every branch; otherwise only
    ''' branches whose label equals it run, so SysVal_read("商品品牌") replaces just SysVal_Pp_name.
    ''' Some labels drive two branches: 客户 refreshes both SysVal_Khinfo and SysVal_Khlb_name, and
    ''' 供应商 refreshes both SysVal_Gysinfo and SysVal_Gyslb_name.
    ''' </summary>
    Public Sub SysVal_read(Optional Read_Val_Name As String = "")


        '客户信息 供应商
        Dim TmpArr() As String
        If Read_Val_Name = "客户" Or Read_Val_Name = "" Then
            Dim ClassKh As New Class_Kh
            SysVal_Khinfo = ClassKh.Get_Khxx_To_structBhMc
            ClassKh = Nothing
        End If
        If Read_Val_Name = "供应商" Or Read_Val_Name = "" Then
            Dim ClassGys As New Class_GYS
            SysVal_Gysinfo = ClassGys.Get_gysxx_To_structBhMc
            ClassGys = Nothing
        End If

        Dim i As Int32
        If Read_Val_Name = "结算方式" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("结算方式")
            ' ReDim allocates a new array sized to the fetched one and the loop copies it element
            ' by element; combos filled earlier keep their old items until their Fill_ method runs
            ' again. A Nothing result makes GetUpperBound throw, and the later branches then do
            ' not run.
            ReDim SysVal_Jsfs_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Jsfs_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "员工" Or Read_Val_Name = "" Then
            ' Employee numbers come from Mdl_相关函数_员工 rather than Read_info_RetTOarr; the copy step
            ' is the same.
            TmpArr = Mdl_相关函数_员工.Get_ygxx_gh_To_Arr()
            ReDim SysVal_Yggh_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Yggh_name(i) = TmpArr(i)
            Next
        End If

        If Read_Val_Name = "仓库" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("仓库")
        End If
        If Read_Val_Name = "颜色" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("颜色")
        End If
        If Read_Val_Name = "尺码" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("尺码")
        End If
        If Read_Val_Name = "尺码组" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("尺码组")
        End If
        If Read_Val_Name = "颜色组" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("颜色组")
        End If
        If Read_Val_Name = "门店名称" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("门店名称")
            ' Fill_StoreName reads this new array the next time it runs.
            ReDim SysVal_Store_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Store_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "机器编号" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("机器编号")
            ReDim SysVal_Jqbh_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Jqbh_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "商品单位" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("商品单位")
            ReDim SysVal_Dw_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Dw_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "商品季节" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("商品季节")
            ReDim SysVal_Spjj_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Spjj_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "商品货架号" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("商品货架号")
            ReDim SysVal_Hjh_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Hjh_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "商品产地" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("商品产地")
            ReDim SysVal_Cd_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Cd_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "商品品牌" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("商品品牌")
            ReDim SysVal_Pp_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Pp_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "信用等级" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("信用等级")
            ReDim SysVal_Xydj_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Xydj_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "经营范围" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("经营范围")
            ReDim SysVal_Jyfw_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Jyfw_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "货款结算方式" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("货款结算方式")
            ReDim SysVal_Hkjsfs_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Hkjsfs_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "发货方式" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("发货方式")
            ReDim SysVal_Fhfs_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Fhfs_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "业务单据的备注" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("业务单据的备注")
            ReDim SysVal_Ywdjbz_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Ywdjbz_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "商品" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("商品")
            ReDim SysVal_Splb_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Splb_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "客户" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("客户")
            ReDim SysVal_Khlb_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Khlb_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "供应商" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("供应商")
            ReDim SysVal_Gyslb_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Gyslb_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "收入" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("收入")
            ReDim SysVal_Srlb_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Srlb_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "费用" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("费用")
            ReDim SysVal_Fylb_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Fylb_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "会员类别" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("会员类别")
            ReDim SysVal_Hylb_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Hylb_name(i) = TmpArr(i)
            Next
        End If
        If Read_Val_Name = "其它属性" Or Read_Val_Name = "" Then
            TmpArr = Read_info_RetTOarr("其它属性")
            ReDim SysVal_Qtsx_name(TmpArr.GetUpperBound(0))
            For i = 0 To TmpArr.GetUpperBound(0)
                SysVal_Qtsx_name(i) = TmpArr(i)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Removes every item equal to 微信 or 支付宝. Not (Not a AndAlso Not b) equals a OrElse b, so a
    ''' match on either string removes the item.
    ''' </summary>
    Public Sub Cmb_Del_WxZfb(ByRef cmbjsfs As System.Windows.Forms.ComboBox)
        Dim i As Int32
        ' Walks from the last index down so RemoveAt only shifts items already visited; items [现金,
        ' 微信, 支付宝] lose index 2, then index 1, leaving [现金].
        For i = cmbjsfs.Items.Count - 1 To 0 Step -1
            Dim txt As Object = cmbjsfs.Items(i)
            If Not (Not txt = "微信" AndAlso Not txt = "支付宝") Then
                cmbjsfs.Items.RemoveAt(i)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same backward removal with five strings; any item equal to 微信代金券, 微信, 支付宝, 会员积分 or IC卡 is
    ''' removed.
    ''' </summary>
    Public Sub Cmb_Del_WxdjjWxZfb_hyjf_ic(ByRef cmbjsfs As System.Windows.Forms.ComboBox)
        Dim i As Int32
        For i = cmbjsfs.Items.Count - 1 To 0 Step -1
            Dim txt As Object = cmbjsfs.Items(i)
            If Not (Not txt = "微信代金券" AndAlso Not txt = "微信" AndAlso Not txt = "支付宝" AndAlso Not txt = "会员积分" AndAlso Not txt = "IC卡") Then
                cmbjsfs.Items.RemoveAt(i)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills settlement methods for document type DjType, optionally headed by 所有结算方式, then selects
    ''' the configured default when DjType is Jh_zsd or Pf_zsd.
    ''' </summary>
    Public Sub Fill_JSFS(ByRef cmbjsfs As System.Windows.Forms.ComboBox, DjType As String, Optional Add_ALLJSFS_Flag As Boolean = False)
        cmbjsfs.Items.Clear()
        If Add_ALLJSFS_Flag = True Then
            cmbjsfs.Items.Add("所有结算方式")
        End If


        Dim i As Int32
        For i = 0 To SysVal_Jsfs_name.GetUpperBound(0)
            ' 会员卡 is left out only when DjType is Cj or Rj; for any other type it is added like
            ' other entries, and Continue For keeps it from also reaching the unconditional Add
            ' below and appearing twice.
            If SysVal_Jsfs_name(i) = "会员卡" Then
                Select Case DjType
                    Case Mdl_全局变量.YwDj_Type.Cj, Mdl_全局变量.YwDj_Type.Rj '不添加会员卡记录
                    Case Else
                        cmbjsfs.Items.Add(SysVal_Jsfs_name(i))
                End Select

                Continue For
            End If
            cmbjsfs.Items.Add(SysVal_Jsfs_name(i))
        Next
        ' This selection of 所有结算方式 can still be replaced by the default below when DjType is
        ' Jh_zsd or Pf_zsd and the default name is found.
        If Add_ALLJSFS_Flag = True Then
            cmbjsfs.Text = "所有结算方式"
        End If

        '设置默认结算方式
        Dim strJsfsSamp As String = ""
        Select Case DjType
            Case Mdl_全局变量.YwDj_Type.Jh_zsd
                strJsfsSamp = LOC_Str_JSFS_Default_JH
            Case Mdl_全局变量.YwDj_Type.Pf_zsd
                strJsfsSamp = LOC_Str_JSFS_Default_PF
        End Select
        ' Searches the cache rather than the combo and compares after ToUpper; the first match
        ' sets Text with the cache's spelling and Exit Sub ends the search. If nothing matches,
        ' Text keeps whatever was set above.
        If Not strJsfsSamp = "" Then
            For i = 0 To SysVal_Jsfs_name.GetUpperBound(0)
                If strJsfsSamp.ToUpper = SysVal_Jsfs_name(i).ToUpper Then
                    cmbjsfs.Text = SysVal_Jsfs_name(i)
                    Exit Sub
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Linear scan of the items' ToString values; returns True on the first equal one and False for
    ''' an empty combo. Under Option Compare Text the match ignores case.
    ''' </summary>
    Public Function Check_CMB_Val_Exist(ByRef cmb As System.Windows.Forms.ComboBox, StrVal As String) As Boolean
        Dim i As Int32
        For i = 0 To cmb.Items.Count - 1
            If cmb.Items(i).ToString = StrVal Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Appends StrVal only when no item equals it, so repeated calls add it at most once; a value
    ''' differing only in case counts as already present.
    ''' </summary>
    Public Sub Fill_CMB_NOSampVal(ByRef cmb As System.Windows.Forms.ComboBox, StrVal As String)
        Dim i As Int32
        For i = 0 To cmb.Items.Count - 1
            If cmb.Items(i).ToString = StrVal Then
                Exit Sub
            End If
        Next
        cmb.Items.Add(StrVal)
    End Sub
    ''' <summary>
    ''' DropDownList style means the user can only pick a listed entry, so a default is applied only
    ''' after the name passes Check_CMB_samp_strval.
    ''' </summary>
    Public Sub Fill_StoreName(ByRef cmbStoreName As System.Windows.Forms.ComboBox, Optional Add_ALLSotreNmae_Flag As Boolean = False, Optional Set_Default_StoreName_Flag As Boolean = False, Optional Ygqx_Check_Flag As Boolean = True)
        cmbStoreName.Items.Clear()
        cmbStoreName.DropDownStyle = ComboBoxStyle.DropDownList
        ' Without the permission check every cached store is listed, optionally under 所有门店.
        If Ygqx_Check_Flag = False Then
            If Add_ALLSotreNmae_Flag = True Then
                cmbStoreName.Items.Add("所有门店")
            End If
            Dim i As Int32
            For i = 0 To SysVal_Store_name.GetUpperBound(0)
                cmbStoreName.Items.Add(SysVal_Store_name(i))
            Next

        Else '根据员工权限设置添加显示哪些门店

            ' With the check, 所有门店 is offered only to holders of that permission, and each store
            ' is listed if the user holds 所有门店 or that store's [查看] permission.
            If Add_ALLSotreNmae_Flag = True Then
                If OC_Check_Ygqx("所有门店", False, "") = True Then
                    cmbStoreName.Items.Add("所有门店")
                End If
            End If
            Dim i As Int32
            For i = 0 To SysVal_Store_name.GetUpperBound(0)
                If OC_Check_Ygqx("所有门店", False, "") = True Or OC_Check_Ygqx(SysVal_Store_name(i) & "[查看]", False, "") = True Then
                    cmbStoreName.Items.Add(SysVal_Store_name(i))
                End If
            Next
        End If
        ' When 所有门店 was added it becomes the initial selection; the steps below may replace it.
        If Check_CMB_samp_strval(cmbStoreName, "所有门店") Then
            cmbStoreName.Text = "所有门店"
        End If

        '只有一个门店的话设置当前门店为默认门店
        If cmbStoreName.Items.Count = 1 Then
            ' With exactly one listed entry, OC_Curr_StoreName is selected when it passes
            ' Check_CMB_samp_strval; with more entries this happens only if
            ' Set_Default_StoreName_Flag is True, which then replaces 所有门店. A user holding only
            ' one store's [查看] permission gets a one-item list that selects it when it is the
            ' current store.
            If Check_CMB_samp_strval(cmbStoreName, OC_Curr_StoreName) Then cmbStoreName.Text = OC_Curr_StoreName
        Else
            '默认设置当前门
            If Set_Default_StoreName_Flag = True Then
                If Check_CMB_samp_strval(cmbStoreName, OC_Curr_StoreName) Then cmbStoreName.Text = OC_Curr_StoreName
            End If
        End If

    End Sub
    ''' <summary>
    ''' The blank first item shifts every name by one, so combo index i+1 corresponds to
    ''' Sysval_Cmz_Info(i); Text is then set to Default_Cmz_mc.
    ''' </summary>
    Public Sub Fill_Cmz(ByRef cmbcmz As System.Windows.Forms.ComboBox, Add_ALL_Flag As Boolean, Optional Default_Cmz_mc As String = "")
        Dim i As Int32
        cmbcmz.Items.Clear()
        cmbcmz.Items.Add("")
        For i = 0 To Sysval_Cmz_Info.GetUpperBound(0)
            cmbcmz.Items.Add(Sysval_Cmz_Info(i).mc)
        Next
        cmbcmz.Text = Default_Cmz_mc
    End Sub
    ''' <summary>
    ''' Same layout as Fill_Cmz: a blank first item, then names, so combo index i+1 corresponds to
    ''' Sysval_Ysz_Info(i).
    ''' </summary>
    Public Sub Fill_Ysz(ByRef cmbYsz As System.Windows.Forms.ComboBox, Add_ALL_Flag As Boolean, Optional Default_Ysz_mc As String = "")
        Dim i As Int32
        cmbYsz.Items.Clear()
        cmbYsz.Items.Add("")
        For i = 0 To Sysval_Ysz_Info.GetUpperBound(0)
            cmbYsz.Items.Add(Sysval_Ysz_Info(i).mc)
        Next
        cmbYsz.Text = Default_Ysz_mc
    End Sub
    ''' <summary>
    ''' Takes one of three paths. Without the permission check it lists every warehouse, optionally
    ''' under 所有仓库, and applies the default only if Set_Default_Ck_Flag is True. With the check and
    ''' Add_ALLCK_Flag True it delegates to Fill_Ck_AllCk, and Set_Default_Ck_Flag again decides
    ''' whether the default is applied. With the check and Add_ALLCK_Flag False it calls Fill_Ck_yw,
    ''' which always applies the default.
    ''' </summary>
    Public Sub Fill_Ck(ByRef cmbck As System.Windows.Forms.ComboBox, Optional DjType As String = "", Optional Add_ALLCK_Flag As Boolean = True, Optional Set_Default_Ck_Flag As Boolean = True, Optional Ygqx_Check_Flag As Boolean = True)
        '员工权限设置添加显示哪些仓库
        If Ygqx_Check_Flag = False Then '不判断仓库仓库权限 全部添加
            cmbck.Items.Clear()
            If Add_ALLCK_Flag = True Then
                cmbck.Items.Add("所有仓库")
            End If

            Dim i As Int32
            For i = 0 To SysVal_Ck_Info.GetUpperBound(0)
                cmbck.Items.Add(SysVal_Ck_Info(i).CkName)
            Next
            '设置默认仓库  
            If Set_Default_Ck_Flag = True Then
                Fill_Ck_Set_Default(cmbck, DjType)
            End If


        Else
            '显示所有仓库
            If Add_ALLCK_Flag = True Then
                Fill_Ck_AllCk(cmbck)
                '设置默认仓库  
                If Set_Default_Ck_Flag = True Then
                    Fill_Ck_Set_Default(cmbck, DjType)
                End If
            Else
                Fill_Ck_yw(cmbck, DjType)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Holders of 所有仓库 get that entry plus every warehouse, with 所有仓库 selected. Others get only
    ''' warehouses where they hold [查看] or [操作] and no 所有仓库 entry; a one-item result is selected
    ''' automatically, and an empty result leaves the combo empty.
    ''' </summary>
    Private Sub Fill_Ck_AllCk(ByRef cmbck As System.Windows.Forms.ComboBox)
        cmbck.Items.Clear()
        Dim i As Int32
        If OC_Check_Ygqx("所有仓库", False, "") Then
            cmbck.Items.Add("所有仓库")
            For i = 0 To SysVal_Ck_Info.GetUpperBound(0)
                cmbck.Items.Add(SysVal_Ck_Info(i).CkName)
            Next
            cmbck.Text = "所有仓库"
        Else
            For i = 0 To SysVal_Ck_Info.GetUpperBound(0)
                If OC_Check_Ygqx(SysVal_Ck_Info(i).CkName & "[查看]", False, "") = True Or OC_Check_Ygqx(SysVal_Ck_Info(i).CkName & "[操作]", False, "") = True Then
                    cmbck.Items.Add(SysVal_Ck_Info(i).CkName)
                End If
            Next
            If cmbck.Items.Count = 1 Then cmbck.Text = cmbck.Items(0).ToString
        End If

    End Sub

    ''' <summary>
    ''' Lists warehouses for document type DjType and never adds 所有仓库. Without 所有仓库 permission only
    ''' warehouses with [操作] qualify; unlike Fill_Ck_AllCk, [查看] alone is not enough here.
    ''' Fill_Ck_Set_Default runs afterwards in both cases.
    ''' </summary>
    Private Sub Fill_Ck_yw(ByRef cmbck As System.Windows.Forms.ComboBox, DjType As String)
        cmbck.Items.Clear()
        If OC_Check_Ygqx("所有仓库", False, "") = True Then
            Dim i As Int32
            For i = 0 To SysVal_Ck_Info.GetUpperBound(0)
                ' The listed types jump to Add_Type and Case Else jumps to NoAdd_Type, and both
                ' labels end in the same Add, so with 所有仓库 each warehouse is added once whatever
                ' DjType is.
                Select Case DjType
                    Case Mdl_全局变量.YwDj_Type.Lsd, Mdl_全局变量.YwDj_Type.Lsthd '零售单 零售退货单
                        GoTo Add_Type
                    Case Mdl_全局变量.YwDj_Type.Jh_ydd
                        GoTo Add_Type
                    Case Mdl_全局变量.YwDj_Type.Jh_zsd
                        GoTo Add_Type
                    Case Mdl_全局变量.YwDj_Type.Pf_ydd
                        GoTo Add_Type
                    Case Mdl_全局变量.YwDj_Type.Pf_zsd
                        GoTo Add_Type

                    Case Mdl_全局变量.YwDj_Type.Bs_ydd '报损
                        GoTo Add_Type
                    Case Mdl_全局变量.YwDj_Type.Bs_zsd '报损
                        GoTo Add_Type

                    Case Mdl_全局变量.YwDj_Type.By_ydd '报溢
                        GoTo Add_Type
                    Case Mdl_全局变量.YwDj_Type.By_zsd '报溢
                        GoTo Add_Type

                    Case Mdl_全局变量.YwDj_Type.Db_ydd '调拨
                        GoTo Add_Type
                    Case Mdl_全局变量.YwDj_Type.Db_zsd '调拨
                        GoTo Add_Type

                    Case Mdl_全局变量.YwDj_Type.Pd_ydd '盘点
                        GoTo Add_Type
                    Case Mdl_全局变量.YwDj_Type.Pd_zsd '盘点
                        GoTo Add_Type
                    Case Else
                        GoTo NoAdd_Type
                End Select
Add_Type:
                cmbck.Items.Add(SysVal_Ck_Info(i).CkName)
' After Add_Type, Continue For skips the NoAdd_Type line so a listed type does not add the name a
' second time.
Next_Item:
                Continue For
NoAdd_Type:
                cmbck.Items.Add(SysVal_Ck_Info(i).CkName)
            Next
        Else
            Dim i As Int32
            For i = 0 To SysVal_Ck_Info.GetUpperBound(0)
                If OC_Check_Ygqx(SysVal_Ck_Info(i).CkName & "[操作]", False, "") = True Then
                    cmbck.Items.Add(SysVal_Ck_Info(i).CkName)
                End If

            Next
        End If

        '设置默认仓库  
        Fill_Ck_Set_Default(cmbck, DjType)

    End Sub
    ''' <summary>
    ''' Only Jh_zsd, Pf_zsd and Lsd have a configured default warehouse; for other types strCkSamp
    ''' stays empty and the current selection is left unchanged.
    ''' </summary>
    Private Sub Fill_Ck_Set_Default(ByRef cmbck As System.Windows.Forms.ComboBox, DjType As String)
        Dim strCkSamp As String = ""
        Select Case DjType
            Case Mdl_全局变量.YwDj_Type.Jh_zsd ' 进货 零售 批发 的默认仓库
                strCkSamp = Mdl_全局变量.OC_Curr_CK_Default_JH
            Case Mdl_全局变量.YwDj_Type.Pf_zsd ' 进货 零售 批发 的默认仓库
                strCkSamp = Mdl_全局变量.OC_Curr_CK_Default_PF
            Case Mdl_全局变量.YwDj_Type.Lsd ' 进货 零售 批发 的默认仓库
                strCkSamp = Mdl_全局变量.OC_Curr_CK_Default_LS
        End Select

        If Not strCkSamp = "" Then
            Dim i As Int32
            For i = 0 To SysVal_Ck_Info.GetUpperBound(0)
                ' Matches ignoring case against the cache, then sets Text with the cache's
                ' spelling, but only for holders of 所有仓库 or of [操作] on the configured name. Exit
                ' For stops after the first match whether or not the permission allowed the
                ' selection.
                If strCkSamp.ToUpper = SysVal_Ck_Info(i).CkName.ToUpper Then
                    If OC_Check_Ygqx("所有仓库", False, "") = True Then
                        cmbck.Text = SysVal_Ck_Info(i).CkName
                    Else
                        If OC_Check_Ygqx(strCkSamp & "[操作]", False, "") = True Then
                            cmbck.Text = SysVal_Ck_Info(i).CkName
                        End If
                    End If

                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Fills c with supplier numbers and m with supplier names from SysVal_Gysinfo in the same
    ''' order, so index i in one combo matches index i in the other. Either combo may be Nothing and
    ''' is then skipped.
    ''' </summary>
    Public Sub Fill_gys_Cmb_bh_mc(ByRef c As System.Windows.Forms.ComboBox, ByRef m As System.Windows.Forms.ComboBox)
        Dim i As Int32
        If Not IsNothing(c) Then
            c.Items.Clear()
            For i = 0 To SysVal_Gysinfo.GetUpperBound(0)
                c.Items.Add(SysVal_Gysinfo(i).Bh)
            Next
        End If
        If Not IsNothing(m) Then
            m.Items.Clear()
            For i = 0 To SysVal_Gysinfo.GetUpperBound(0)
                m.Items.Add(SysVal_Gysinfo(i).Mc)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Lists user-group names from the 员工用户组 table, sorted by name, through the reader that
    ''' CNmain.RunSql hands back in dr.
    ''' </summary>
    Public Sub Fill_UserGroup(ByRef cmb As System.Windows.Forms.ComboBox)
        Dim dr As System.Data.OleDb.OleDbDataReader = Nothing
        cmb.Items.Clear()
        ' Any exception in the query or the read is caught with no action, so a failure leaves the
        ' combo holding only the rows added before it, possibly none.
        Try
            CNmain.RunSql("select 名称 from 员工用户组 order by 名称", dr)
            Do While dr.Read
                cmb.Items.Add(OC_DbFiledVal_Ret_StrVal(dr.Item("名称")))
            Loop


        Catch ex As Exception
        Finally

            ' Runs on both the normal and the exception path, closing the reader only when RunSql
            ' assigned one.
            If Not IsNothing(dr) Then dr.Close()

        End Try

    End Sub
End Module
