' Maintains three linked lists from the database: stores in DGV, the warehouses of the chosen
' store in DGVCK, and that store's machine numbers in DGVJQ. Clicking a store row reloads the
' other two grids. The label lbcur_select_storename carries the chosen store into every warehouse
' and machine add or edit. Every add and change opens a small dialog, checks for a duplicate name
' or number, writes through CNmain and reloads the affected grid. Each rename first parks the row
' under a temporary name, then copies the new value into every table listed for it, all in one
' transaction. Option Compare Text makes every string = comparison here case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class FrmStore_Ck_Jqbh

    ''' <summary>
    ''' Shared by all three grid loaders. Each loader points T_Dgv and T_Dt at its own grid and
    ''' table before drawing. Settings a loader does not touch, such as T_table_Name or T_SQLreader,
    ''' keep whatever the previous loader left.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    ''' <summary>
    ''' Replaced with a new table on every load, so it holds only the rows of the grid filled last.
    ''' </summary>
    Dim Dt As New DataTable

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal; for example a'b
    ''' becomes a''b. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Replace("'", "''")
    End Function

    Public Sub New()
        InitializeComponent()
        SetIcon(Me)
    End Sub

    Private Sub FrmStore_Ck_Jqbh_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Store_ReDisp builds all three grids with "所有门店" as the starting selection and then applies
    ''' the view permissions.
    ''' </summary>
    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Store_ReDisp()

    End Sub

    ''' <summary>
    ''' Fills DGVCK with the warehouses of one store, or of all stores when StoreName is "所有门店".
    ''' </summary>
    Private Sub Load_ckxx_dgvck(ByVal StoreName As String)
        Dim Dr As OleDb.OleDbDataReader = Nothing
        ' Set before the query, so the label names the store even if loading fails.
        ' Check_Allow_Add_Flag and the add handlers read this label as the current store.
        lbcur_select_storename.Text = StoreName
        Try
            SysVal_read("仓库")
            Dim Str As New System.Text.StringBuilder
            ' The name is selected twice: 原名称 is hidden, and 名称 is the column the handlers read.
            ' The "所有门店" case drops the where clause.
            Str.Append("select [名称] as [原名称],[名称] from [仓库信息] " & IIf(StoreName = "所有门店", "", "where 门店名称='" & SqlText(StoreName) & "'") & " order by [顺序] ")
            CNmain.RunSql(Str.ToString, Dr)
            TabCk.Text = StoreName & "的仓库"
            Dt = New DataTable
            With CLass_Dgv
                .T_Add_NO = False : .T_Dgv = DGVCK : .T_Dt = Dt : .T_SQLreader = Dr : .T_RowHeadersVisible = False
                .T_Sumcol_hjcols = {} : .T_Sumcol_Text = ""
                .OC_SQLreader_fill_DT()
                .OC_Dt_To_Dgv()
            End With
            DGVCK.Columns("原名称").Visible = False : DGVCK.ReadOnly = True
            DGVCK.Columns("名称").Width = 250
        Catch ex As Exception
            MsgBox("读取仓库信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills DGV with every store in 顺序 order and appends one extra "所有门店" row at the end.
    ''' </summary>
    Private Sub Load_Store_dgv()
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Try
            SysVal_read("门店名称")
            Dim Str As New System.Text.StringBuilder
            Str.Append("select [名称] as [原名称],[名称],[编号] from [门店信息]   order by [顺序] ")
            CNmain.RunSql(Str.ToString, Dr)
            Dt = New DataTable
            With CLass_Dgv
                .T_Add_NO = False : .T_Dgv = DGV : .T_Dt = Dt : .T_SQLreader = Dr : .T_RowHeadersVisible = False
                .T_Sumcol_hjcols = {} : .T_Sumcol_Text = ""
                .OC_SQLreader_fill_DT()
            End With
            Dim Dr_dt As DataRow
            ' Added to Dt after the reader fill but before OC_Dt_To_Dgv, so the extra row is drawn
            ' as the last grid row. Store_ReDisp depends on that position. Its 编号 is empty, and
            ' handlers treat its name as "all stores".
            Dr_dt = Dt.Rows.Add()
            Dr_dt("名称") = "所有门店" : Dr_dt("编号") = ""
            CLass_Dgv.OC_Dt_To_Dgv()
            DGV.Columns("原名称").Visible = False : DGV.ReadOnly = True
            DGV.Columns("名称").Width = 250 : DGV.Columns("编号").Width = 150
        Catch ex As Exception
            MsgBox("读取门店信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills DGVJQ with the machines of one store and their retail, wholesale and purchase
    ''' warehouses. "所有门店" lists every machine.
    ''' </summary>
    Public Sub Load_jqbh_dgvjq(ByVal StoreName As String)
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Try
            SysVal_read("机器编号")
            Me.Cursor = Cursors.WaitCursor
            Dim Str As New System.Text.StringBuilder
            Str.Append("select 机器编号, 零售仓库,批发仓库,进货仓库,机器编号 as 原机器编号 from [默认机器信息] " & IIf(StoreName = "所有门店", "", "where 门店名称='" & SqlText(StoreName) & "'") & " order by 机器编号 ")
            CNmain.RunSql(Str.ToString, Dr)
            TabJq.Text = StoreName & "的机器"
            ' Filled straight from the reader with DataTable.Load instead of OC_SQLreader_fill_DT,
            ' so T_SQLreader is not set here.
            Dt = New DataTable : Dt.Load(Dr)
            With CLass_Dgv
                ' Unlike the other two loaders, this grid sets T_Add_NO to True. T_table_Name is
                ' cleared because the helper is shared.
                .T_Add_NO = True : .T_Dt = Dt : .T_Dgv = DGVJQ
                .T_Sumcol_Text = ""
                .T_Sumcol_hjcols = {} : .T_RowHeadersVisible = False : .T_table_Name = ""
                .OC_Dt_To_Dgv()
            End With
            DGVJQ.ReadOnly = True : DGVJQ.Columns("原机器编号").Visible = False
        Catch ex As Exception
            MsgBox("查询失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
            ' Restored in Finally so the wait cursor is also cleared when the query fails.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub DGV_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellClick
        ' A click on the column header gives RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim SelectStoreName As String = ""
        SelectStoreName = DGV.Rows(e.RowIndex).Cells("名称").Value
        ' A missing or empty name falls back to "所有门店", so both detail grids then show every
        ' store's rows.
        If SelectStoreName Is Nothing Then SelectStoreName = "所有门店"
        If SelectStoreName = "" Then SelectStoreName = "所有门店"
        Load_ckxx_dgvck(SelectStoreName)
        Load_jqbh_dgvjq(SelectStoreName)
    End Sub

    Private Sub BtnStore_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStore_Add.Click
        Dim Mc As String = "" : Dim BH As String = ""
        Dim Frm As Frmlb_jq = New Frmlb_jq
        If Frm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Frm.Dispose() : Exit Sub
        Mc = Frm.TxtMc.Text : BH = Frm.TxtBh.Text : Frm.Dispose()
        If Mc = "" Or BH = "" Then Exit Sub
        ' The new store's 顺序 is the grid row count plus one. That count includes the extra "所有门店"
        ' row, and it excludes any rows that Store_ReDisp removed for permissions.
        If Store_Add(DGV.Rows.Count + 1, Mc, BH) Then Call Store_ReDisp()

    End Sub

    ''' <summary>
    ''' Lets the user edit the selected store's name and number. It writes only when the result
    ''' differs from the original and is not already taken.
    ''' </summary>
    Private Sub BtnStore_chg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStore_Chg.Click
        Dim NewMc As String = "", NewBh As String = ""
        Dim SouMc As String = "", SouBh As String = ""
        If DGV.CurrentRow Is Nothing Then MessageBox.Show("请先在表格中选择！") : Exit Sub
        SouMc = DGV.CurrentRow.Cells("名称").Value
        SouBh = DGV.CurrentRow.Cells("编号").Value
        ' The extra "所有门店" row is not a real store, so it cannot be changed.
        If SouMc = "所有门店" Then Exit Sub
        Dim Frm As Frmlb_jq = New Frmlb_jq
        Frm.TxtMc.Text = SouMc : Frm.TxtBh.Text = SouBh
        If Frm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Frm.Dispose() : Exit Sub
        NewMc = Frm.TxtMc.Text : NewBh = Frm.TxtBh.Text : Frm.Dispose()
        If NewMc = "" Or NewBh = "" Then Exit Sub
        If Store_Chg(SouMc, SouBh, NewMc, NewBh) Then Call Store_ReDisp()

    End Sub

    Private Sub BtnStore_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStore_Del.Click
        Dim SouMc As String = ""
        Dim SouBh As String = ""
        If DGV.CurrentRow Is Nothing Then MessageBox.Show("请先在表格中选择！") : Exit Sub
        SouMc = DGV.CurrentRow.Cells("名称").Value
        SouBh = DGV.CurrentRow.Cells("编号").Value
        ' Same guard as the change handler: the extra row cannot be deleted.
        If SouMc = "所有门店" Then Exit Sub
        If Store_Del(SouMc) Then Call Store_ReDisp()
    End Sub

    ''' <summary>
    ''' Rebuilds all three grids, then hides the stores the user may not view.
    ''' </summary>
    Private Sub Store_ReDisp()
        lbcur_select_storename.Text = "所有门店"
        Load_Store_dgv()
        Load_ckxx_dgvck("所有门店")
        Load_jqbh_dgvjq("所有门店")
        ' The last row is the extra "所有门店" row appended by Load_Store_dgv, so it becomes the
        ' selection.
        DGV.Rows(DGV.Rows.Count - 1).Selected = True
        ' Only users without the "所有门店" right are filtered. Each remaining row needs the right
        ' named by its store name plus "[查看]"; the extra row's right is "所有门店[查看]".
        If OC_Check_Ygqx("所有门店", False, "") = False Then
            ' Runs backwards so that RemoveAt does not shift rows that have not been checked yet.
            For I As Integer = DGV.RowCount - 1 To 0 Step -1
                If OC_Check_Ygqx(DGV.Rows(I).Cells("名称").Value & "[查看]", False, "") = False Then DGV.Rows.RemoveAt(I)
            Next
            If DGV.Rows.Count > 0 Then
                DGV.Rows(DGV.Rows.Count - 1).Selected = True
                Load_ckxx_dgvck(DGV.Rows(DGV.Rows.Count - 1).Cells("名称").Value)
                Load_jqbh_dgvjq(DGV.Rows(DGV.Rows.Count - 1).Cells("名称").Value)
            Else
                ' No visible store remains, so both grids are loaded for an empty store name. This
                ' leaves the label empty, and Check_Allow_Add_Flag then rejects adds.
                Load_ckxx_dgvck("")
                Load_jqbh_dgvjq("")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Inserts the store and gives it one 分店价格表 row per product, all in one transaction. It returns
    ''' False on a duplicate or on a failure.
    ''' </summary>
    Private Function Store_Add(ByVal StoreIndex As Integer, ByVal Mc As String, ByVal Bh As String) As Boolean
        Dim Str As String = ""
        ' The duplicate check runs before the transaction and shows its own message.
        If Store_Check_Have_Samp(Mc, Bh) Then Return False
        CNmain.BeginTransaction()
        Try
            ' Name and number are stored in upper case.
            Str = "insert into [门店信息] (顺序,名称,编号) values (" & StoreIndex & ",'" & SqlText(Mc.ToUpper) & "','" & SqlText(Bh.ToUpper) & "')"
            CNmain.RunSql(Str.ToString)

            ' Seeds a price row for every product in 新商品信息 under the new store name. Each row gets
            ' retail price 0, discount 1, 有效 false, an empty shelf number and member price 0.
            Str = "insert into 分店价格表 select 商品编号,'" & SqlText(Mc.ToUpper) & "' as 门店名称,0 as 零售价,1 as 零售折扣,false as 有效,'' as 货架号,0 as 会员价 from 新商品信息"
            CNmain.RunSql(Str.ToString)

            CNmain.Commit()
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("门店名称增加失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Asks for confirmation, refuses while warehouses or machines still name the store, then
    ''' deletes the store and its price rows together.
    ''' </summary>
    Private Function Store_Del(ByVal Mc As String) As Boolean
        Dim Str As String = ""
        If MessageBox.Show("您确认要删除此门店信息吗？", "删除提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Return False

        ' This check also returns True when it fails, so a lookup error blocks the delete.
        If Store_Check_Have_CkORJq(Mc) Then
            MessageBox.Show("门店有所属的仓库或是机器，请先删除仓库与机器信息，再进行删除仓库！")
            Return False
        End If

        CNmain.BeginTransaction()
        Try
            Str = "delete * from [门店信息] where [名称]='" & SqlText(Mc) & "'"
            CNmain.RunSql(Str.ToString)

            Str = "delete * from [分店价格表] where [门店名称]='" & SqlText(Mc) & "'"
            CNmain.RunSql(Str.ToString)

            CNmain.Commit()
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("门店名称删除失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Renames a store's name and number and carries the new name into every dependent table. It
    ''' returns True also when nothing changed.
    ''' </summary>
    Private Function Store_Chg(ByVal SouMc As String, ByVal SouBh As String, ByVal NewMc As String, ByVal NewBh As String) As Boolean
        Dim Str As String = ""
        ' The comparison ignores case, so a change from "ab" to "AB" counts as no change and
        ' nothing is written.
        If SouMc = NewMc And SouBh = NewBh Then Return True
        CNmain.BeginTransaction()
        Try
            Dim Sou_Mc_Um As String = ""
            Dim Sou_Bh_Um As String = ""
            ' The row is parked under its old name and number, each followed by the current
            ' date-time text. This keeps Store_Check_Have_Samp from matching the row being edited,
            ' whose match would be on name or number.
            Sou_Mc_Um = SouMc & Now.ToString
            Sou_Bh_Um = SouBh & Now.ToString
            Str = "update [门店信息] set 名称='" & SqlText(Sou_Mc_Um) & "' ,编号='" & SqlText(Sou_Bh_Um) & "' where 名称='" & SqlText(SouMc) & "'"
            CNmain.RunSql(Str)


            ' If the new name or number is taken, the parked row gets its old values back, the
            ' transaction is committed, and False is returned. The check itself shows the message.
            If Store_Check_Have_Samp(NewMc, NewBh) Then
                Str = "update [门店信息] set 名称='" & SqlText(SouMc) & "' ,编号='" & SqlText(SouBh) & "' where 名称='" & SqlText(Sou_Mc_Um) & "'"
                CNmain.RunSql(Str)
                CNmain.Commit()
                Return False
            End If
            Str = "update [门店信息] set 名称='" & SqlText(NewMc) & "' ,编号='" & SqlText(NewBh) & "' where 名称='" & SqlText(Sou_Mc_Um) & "'"
            CNmain.RunSql(Str)

            ' Slots 1 to 28 hold the tables whose 门店名称 column is rewritten; slot 0 is not used.
            Dim lngTable(100) As String, i As Integer
            i = 0
            i += 1 : lngTable(i) = "报损待审核单"
            i += 1 : lngTable(i) = "报损单"
            i += 1 : lngTable(i) = "报溢待审核单"
            i += 1 : lngTable(i) = "报溢单"
            i += 1 : lngTable(i) = "出入金记录"
            i += 1 : lngTable(i) = "单据操作历史"
            i += 1 : lngTable(i) = "费用支出"
            i += 1 : lngTable(i) = "分店价格表"
            i += 1 : lngTable(i) = "会员充值记录表"
            i += 1 : lngTable(i) = "进货待审核单总表"
            i += 1 : lngTable(i) = "进货总表"
            i += 1 : lngTable(i) = "库存动态表"
            i += 1 : lngTable(i) = "聊天记录"
            i += 1 : lngTable(i) = "零售总表"
            i += 1 : lngTable(i) = "盘点待审核单"
            i += 1 : lngTable(i) = "盘点单"
            i += 1 : lngTable(i) = "批发待审核单总表"
            i += 1 : lngTable(i) = "其它收入"
            i += 1 : lngTable(i) = "商品促销单总表"
            i += 1 : lngTable(i) = "收款单"
            i += 1 : lngTable(i) = "调拨待审核单"
            i += 1 : lngTable(i) = "调拨单"
            i += 1 : lngTable(i) = "系统日志"
            i += 1 : lngTable(i) = "转仓单"
            i += 1 : lngTable(i) = "转仓待审核单"
            i += 1 : lngTable(i) = "默认机器信息"
            i += 1 : lngTable(i) = "会员积分表"
            i += 1 : lngTable(i) = "仓库信息"
            For X As Integer = 1 To i
                Str = "update [" & lngTable(X) & "] set [门店名称]='" & SqlText(NewMc) & "' where [门店名称]='" & SqlText(SouMc) & "'"
                CNmain.RunSql(Str.ToString)
            Next
            ' Only values that are exactly ':old:' are rewritten. For example ':A:' becomes ':B:',
            ' but ':A:C:' is left as it is.
            Str = "update [零售活动] set [活动范围]=':" & SqlText(NewMc) & ":' where [活动范围]=':" & SqlText(SouMc) & ":'"
            CNmain.RunSql(Str.ToString)

            Str = "update [商品促销单总表] set [促销门店]=':" & SqlText(NewMc) & ":' where [促销门店]=':" & SqlText(SouMc) & ":'"
            CNmain.RunSql(Str.ToString)

            Str = "update [新系统设置] set [值]=':" & SqlText(NewMc) & ":' where [参数名]='促销门店' and 值=':" & SqlText(SouMc) & ":'"
            CNmain.RunSql(Str.ToString)

            CNmain.Commit()

            ' Runs after the commit when the renamed store is the one this program is running as.
            If OC_Curr_StoreName = SouMc Then Read_Jqbh_Default_Info()

            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("门店名称更改失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True when any store already has this name or this number. Callers stop on True,
    ''' which also covers a failed lookup.
    ''' </summary>
    Private Function Store_Check_Have_Samp(ByVal Mc As String, ByVal Bh As String) As Boolean
        Dim Str As String = "select 名称 from 门店信息 where 名称='" & SqlText(Mc) & "' or 编号='" & SqlText(Bh) & "'"
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql(Str, Dr)
            If Dr.HasRows Then MessageBox.Show("门店名称或编号已存在，不可以有重复！") : Return True
            Return False
        Catch ex As Exception
            MessageBox.Show("检查门店名称是否重复失败！" & vbCrLf & ex.Message)
            Return True
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns True when any warehouse or machine row names the store, and also when the lookup
    ''' fails.
    ''' </summary>
    Private Function Store_Check_Have_CkORJq(ByVal Mc As String) As Boolean
        Dim Str As String = ""
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Try
            If Not IsNothing(Dr) Then Dr.Close()
            Str = "select 门店名称 from 仓库信息 where 门店名称='" & SqlText(Mc) & "'"
            CNmain.RunSql(Str, Dr)
            If Dr.HasRows Then Return True
            ' The first reader is closed before Dr is reused for the second query.
            If Not IsNothing(Dr) Then Dr.Close()
            Str = "select 门店名称 from 默认机器信息 where 门店名称='" & SqlText(Mc) & "'"
            CNmain.RunSql(Str, Dr)
            If Dr.HasRows Then Return True
            Return False
        Catch ex As Exception
            MessageBox.Show("检查门店名称是否有所属的仓库与机器失败！" & vbCrLf & ex.Message)
            Return True
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Adds need one real store selected. Both an empty label and "所有门店" are rejected.
    ''' </summary>
    Private Function Check_Allow_Add_Flag() As Boolean
        If lbcur_select_storename.Text = "" Or lbcur_select_storename.Text = "所有门店" Then MessageBox.Show("请先在左边表格中选择一个门店！") : Return False
        Return True
    End Function
    Private Sub BtnCk_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCk_Add.Click
        If Not Check_Allow_Add_Flag() Then Exit Sub
        Dim NewMc As String = ""
        Dim Frm As frmlb_mc = New frmlb_mc
        If Frm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Frm.Dispose() : Exit Sub
        NewMc = Frm.TxtMc.Text : Frm.Dispose()
        If NewMc = "" Then Exit Sub
        ' The new warehouse's 顺序 is the current warehouse row count plus one, under the store
        ' shown in the label.
        If CK_Add(DGVCK.Rows.Count + 1, NewMc, lbcur_select_storename.Text) Then Call Load_ckxx_dgvck(lbcur_select_storename.Text)
    End Sub

    Private Sub Btnck_chg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCk_Chg.Click
        Dim NewMc As String = "", SouMc As String = ""
        If DGVCK.CurrentRow Is Nothing Then MessageBox.Show("请先在表格中选择！") : Exit Sub
        SouMc = DGVCK.CurrentRow.Cells("名称").Value
        Dim Frm As frmlb_mc = New frmlb_mc
        Frm.TxtMc.Text = SouMc
        If Frm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Frm.Dispose() : Exit Sub
        NewMc = Frm.TxtMc.Text : Frm.Dispose()
        If NewMc = "" Then Exit Sub
        ' Machine rows show warehouse names, so both grids reload after a rename.
        If Ck_Chg(SouMc, NewMc) Then
            Call Load_ckxx_dgvck(lbcur_select_storename.Text)
            Call Load_jqbh_dgvjq(lbcur_select_storename.Text)
        End If
    End Sub

    Private Sub Btnck_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCk_Del.Click
        Dim SouMc As String = ""
        If DGVCK.CurrentRow Is Nothing Then MessageBox.Show("请先在表格中选择！") : Exit Sub
        SouMc = DGVCK.CurrentRow.Cells("名称").Value
        If Ck_Del(SouMc) Then Call Load_ckxx_dgvck(lbcur_select_storename.Text)
    End Sub

    ''' <summary>
    ''' Inserts one warehouse for a store after a duplicate-name check.
    ''' </summary>
    Private Function CK_Add(ByVal StoreIndex As Integer, ByVal Mc As String, ByVal StoreName As String) As Boolean
        Dim Str As String = ""
        If StoreName = "" Then MessageBox.Show("请先选持门店，再进行增加！") : Return False
        If CK_Check_Have_Samp(Mc) Then Return False
        CNmain.BeginTransaction()
        Try
            ' Names are upper-cased, matching the way Store_Add stores the store names.
            Str = "insert into [仓库信息] (顺序,名称,门店名称) values (" & StoreIndex & ",'" & SqlText(Mc.ToUpper) & "','" & SqlText(StoreName.ToUpper) & "')"
            CNmain.RunSql(Str.ToString)
            CNmain.Commit()
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("仓库名称增加失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Asks for confirmation, refuses while any stock in the warehouse is nonzero, then deletes the
    ''' warehouse and all its spyscmb rows together.
    ''' </summary>
    Private Function Ck_Del(ByVal Mc As String) As Boolean
        Dim Str As String = ""
        If MessageBox.Show("您确认要删除此仓库信息吗？", "删除提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Return False
        ' A failed stock check also returns True, which blocks the delete.
        If CK_Check_Have_Use_Flag(Mc) Then
            MessageBox.Show("仓库里有库存非0的商品，请先将此仓库内所有商品的库存数置0（可以用盘点的方式修改库存），再进行删除仓库！")
            Return False
        End If
        CNmain.BeginTransaction()
        Try
            Str = "delete * from [仓库信息] where 名称='" & SqlText(Mc) & "'"
            CNmain.RunSql(Str.ToString)
            Str = "delete * from [spyscmb] where [仓库]='" & SqlText(Mc) & "'"
            CNmain.RunSql(Str.ToString)
            CNmain.Commit()
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("仓库删除失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Renames a warehouse and carries the new name into stock, document and machine tables in one
    ''' transaction. It returns False when the new name is taken.
    ''' </summary>
    Private Function Ck_Chg(ByVal SouMc As String, ByVal NewMc As String) As Boolean
        Dim Str As String = ""
        If SouMc = NewMc Then Return True
        CNmain.BeginTransaction()
        Try
            Dim Sou_Mc_Um As String = ""
            ' The row is parked under a temporary name so CK_Check_Have_Samp does not find the
            ' warehouse being renamed.
            Sou_Mc_Um = SouMc & Now.ToString
            Str = "update [仓库信息] set 名称='" & SqlText(Sou_Mc_Um) & "'  where 名称='" & SqlText(SouMc) & "'"
            CNmain.RunSql(Str)

            ' On a duplicate, the parked row gets its old name back and that restore is committed
            ' before returning False.
            If CK_Check_Have_Samp(NewMc) Then
                Str = "update [仓库信息] set 名称='" & SqlText(SouMc) & "' where 名称='" & SqlText(Sou_Mc_Um) & "'"
                CNmain.RunSql(Str)
                CNmain.Commit()
                Return False
            End If
            Str = "update [仓库信息] set 名称='" & SqlText(NewMc) & "' where 名称='" & SqlText(Sou_Mc_Um) & "'"
            CNmain.RunSql(Str)

            ' Slots 1 to 16 hold the tables whose 仓库 column is rewritten.
            Dim lngTable(100) As String, i As Integer
            i = 0
            i += 1 : lngTable(i) = "spyscmb"
            i += 1 : lngTable(i) = "零售总表"
            i += 1 : lngTable(i) = "批发总表"
            i += 1 : lngTable(i) = "批发待审核单总表"
            i += 1 : lngTable(i) = "进货总表"
            i += 1 : lngTable(i) = "进货待审核单总表"
            i += 1 : lngTable(i) = "盘点单"
            i += 1 : lngTable(i) = "盘点待审核单"
            i += 1 : lngTable(i) = "盘点过商品清单"
            i += 1 : lngTable(i) = "报损单"
            i += 1 : lngTable(i) = "报损待审核单"
            i += 1 : lngTable(i) = "报溢单"
            i += 1 : lngTable(i) = "报溢待审核单"
            i += 1 : lngTable(i) = "调拨单"
            i += 1 : lngTable(i) = "调拨待审核单"
            i += 1 : lngTable(i) = "库存动态表"
            For X As Integer = 1 To i
                Str = "update [" & lngTable(X) & "] set [仓库]='" & SqlText(NewMc) & "' where [仓库]='" & SqlText(SouMc) & "'"
                CNmain.RunSql(Str.ToString)
            Next
            ' Transfer slips record two warehouses, so each column is updated separately.
            Str = "update [转仓单] set [转出仓库]='" & SqlText(NewMc) & "' where [转出仓库]='" & SqlText(SouMc) & "'"
            CNmain.RunSql(Str)
            Str = "update [转仓单] set [转入仓库]='" & SqlText(NewMc) & "' where [转入仓库]='" & SqlText(SouMc) & "'"
            CNmain.RunSql(Str)

            ' Each of the three default warehouses of a machine is updated separately, because one
            ' machine may use the old name in any of them.
            Str = "update [默认机器信息] set [零售仓库]='" & SqlText(NewMc) & "' where [零售仓库]='" & SqlText(SouMc) & "'"
            CNmain.RunSql(Str)
            Str = "update [默认机器信息] set [批发仓库]='" & SqlText(NewMc) & "' where [批发仓库]='" & SqlText(SouMc) & "'"
            CNmain.RunSql(Str)
            Str = "update [默认机器信息] set [进货仓库]='" & SqlText(NewMc) & "' where [进货仓库]='" & SqlText(SouMc) & "'"
            CNmain.RunSql(Str)
            CNmain.Commit()
            ' The defaults are reloaded after the commit when any of the current defaults used the
            ' old name.
            If OC_Curr_CK_Default_JH = SouMc Or OC_Curr_CK_Default_PF = SouMc Or OC_Curr_CK_Default_LS = SouMc Then
                Read_Jqbh_Default_Info()
            End If
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("仓库名称更改失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the warehouse name already exists or the lookup fails; in both cases a
    ''' message is shown.
    ''' </summary>
    Private Function CK_Check_Have_Samp(ByVal Mc As String) As Boolean
        Dim Str As String = "select 名称 from 仓库信息 where 名称='" & SqlText(Mc) & "' "
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql(Str, Dr)
            If Dr.HasRows Then MessageBox.Show("仓库名称已存在，不可以有重复！") : Return True
            Return False
        Catch ex As Exception
            MessageBox.Show("检查仓库名称是否重复失败！" & vbCrLf & ex.Message)
            Return True
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns True when at least one spyscmb row for this warehouse has a nonzero 数量, and also
    ''' when the query fails.
    ''' </summary>
    Private Function CK_Check_Have_Use_Flag(ByVal Mc As String) As Boolean
        Dim Str As String = ""
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Try
            If Not IsNothing(Dr) Then Dr.Close()
            Str = "select top 1 仓库 from spyscmb where 仓库='" & SqlText(Mc) & "' and 数量<>0"
            CNmain.RunSql(Str, Dr)
            If Dr.HasRows Then
                Return True
            End If
            Return False
        Catch ex As Exception
            MessageBox.Show("检查仓库是否有被使用失败！" & vbCrLf & ex.Message)
            Return True
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function

    Private Sub Btnjq_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnJq_Add.Click
        If Not Check_Allow_Add_Flag() Then Exit Sub
        ' A machine must pick default warehouses, so the store needs at least one warehouse first.
        If DGVCK.Rows.Count = 0 Then MessageBox.Show("请先增加此门店的仓库，因为机器需要选择默认的操作仓库的！") : Exit Sub
        Dim NewJqbh As String = "", NewLs As String = "", NewPf As String = "", NewJh As String = ""
        Dim Frm As Frmlb_jqbh = New Frmlb_jqbh
        ' The dialog is given the selected store before it is shown, so its warehouse choices can
        ' come from that store.
        Frm.Fill_Ck(lbcur_select_storename.Text)
        If Frm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Frm.Dispose() : Exit Sub
        NewJqbh = Frm.TxtJqbh.Text : NewLs = Frm.cmbls.Text : NewPf = Frm.cmbpf.Text : NewJh = Frm.cmbjh.Text : Frm.Dispose()
        If NewJqbh = "" Then Exit Sub
        If JQ_Add(NewJqbh, NewLs, NewPf, NewJh, lbcur_select_storename.Text) Then Call Load_jqbh_dgvjq(lbcur_select_storename.Text)
    End Sub

    ''' <summary>
    ''' Edits the selected machine's number and its three default warehouses through the same dialog
    ''' as the add.
    ''' </summary>
    Private Sub Btnjq_chg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnJq_Chg.Click
        If Not Check_Allow_Add_Flag() Then Exit Sub
        Dim NewJqbh As String = "", NewLs As String = "", NewPf As String = "", NewJh As String = ""
        Dim SouJqbh As String = "", SouLs As String = "", SouPf As String = "", SouJh As String = ""
        If DGVJQ.CurrentRow Is Nothing Then MessageBox.Show("请先在表格中选择！") : Exit Sub
        SouJqbh = DGVJQ.CurrentRow.Cells("机器编号").Value : SouLs = DGVJQ.CurrentRow.Cells("零售仓库").Value
        SouPf = DGVJQ.CurrentRow.Cells("批发仓库").Value : SouJh = DGVJQ.CurrentRow.Cells("进货仓库").Value

        Dim Frm As Frmlb_jqbh = New Frmlb_jqbh
        Frm.Fill_Ck(lbcur_select_storename.Text)
        Frm.TxtJqbh.Text = SouJqbh : Frm.cmbls.Text = SouLs : Frm.cmbpf.Text = SouPf : Frm.cmbjh.Text = SouJh
        If Frm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Frm.Dispose() : Exit Sub
        NewJqbh = Frm.TxtJqbh.Text : NewLs = Frm.cmbls.Text : NewPf = Frm.cmbpf.Text : NewJh = Frm.cmbjh.Text : Frm.Dispose()
        ' Only the original number is checked for emptiness here. JQ_Chg compares it with the new
        ' values.
        If SouJqbh = "" Then Exit Sub
        If JQ_Chg(SouJqbh, NewJqbh, NewLs, NewPf, NewJh) Then Call Load_jqbh_dgvjq(lbcur_select_storename.Text)

    End Sub

    Private Sub Btnjq_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnJq_Del.Click
        Dim SouMc As String = ""
        If DGVJQ.CurrentRow Is Nothing Then MessageBox.Show("请先在表格中选择！") : Exit Sub
        SouMc = DGVJQ.CurrentRow.Cells("机器编号").Value
        If JQ_Del(SouMc) Then Call Load_jqbh_dgvjq(lbcur_select_storename.Text)
    End Sub

    ''' <summary>
    ''' Inserts one machine with its store and three warehouses as a single statement, without a
    ''' transaction.
    ''' </summary>
    Private Function JQ_Add(ByVal Mc As String, ByVal LS As String, ByVal PF As String, ByVal JH As String, ByVal StoreName As String) As Boolean
        Dim Str As String = ""

        Try
            If StoreName = "" Then MessageBox.Show("请先选持门店，再进行增加！") : Return False
            If JQ_Check_Have_Samp(Mc) Then Return False
            Str = "insert into [默认机器信息] (机器编号,门店名称,零售仓库,批发仓库,进货仓库) values ('" & SqlText(Mc) & "','" & _
            SqlText(StoreName) & "','" & SqlText(LS) & "','" & SqlText(PF) & "','" & SqlText(JH) & "')"
            CNmain.RunSql(Str.ToString)
            Return True
        Catch ex As Exception
            MessageBox.Show("机器名称增加失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes the machine row after confirmation. No other table is checked or updated.
    ''' </summary>
    Private Function JQ_Del(ByVal Mc As String) As Boolean
        Dim Str As String = ""

        Try
            If MessageBox.Show("您确认要删除此机器信息吗？", "删除提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Return False
            Str = "delete * from [默认机器信息] where 机器编号='" & SqlText(Mc) & "'"
            CNmain.RunSql(Str.ToString)
            Return True
        Catch ex As Exception
            MessageBox.Show("机器删除失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Changes a machine's number and warehouses. When the number itself changes, the new number is
    ''' also copied into the tables listed below.
    ''' </summary>
    Private Function JQ_Chg(ByVal SouMc As String, ByVal NewMc As String, ByVal LS As String, ByVal PF As String, ByVal JH As String) As Boolean
        Dim Str As String = ""
        CNmain.BeginTransaction()
        Try
            Dim Sou_Mc_Um As String = ""
            Sou_Mc_Um = SouMc & Now.ToString
            ' The row is parked even when only warehouses change, so JQ_Check_Have_Samp does not
            ' reject the unchanged number as taken.
            Str = "update [默认机器信息] set 机器编号='" & SqlText(Sou_Mc_Um) & "'  where 机器编号='" & SqlText(SouMc) & "'"
            CNmain.RunSql(Str)
            ' On a duplicate, the old number is restored and committed, and False is returned.
            If JQ_Check_Have_Samp(NewMc) Then
                Str = "update [默认机器信息] set 机器编号='" & SqlText(SouMc) & "' where 机器编号='" & SqlText(Sou_Mc_Um) & "'"
                CNmain.RunSql(Str)
                CNmain.Commit()
                Return False
            End If

            Str = "update [默认机器信息] set 机器编号='" & SqlText(NewMc) & "',零售仓库='" & SqlText(LS) & "',批发仓库='" & SqlText(PF) & "',进货仓库='" & SqlText(JH) & "' where 机器编号='" & SqlText(Sou_Mc_Um) & "'"
            CNmain.RunSql(Str)

            ' The 26 history tables are rewritten only when the number actually changed, ignoring
            ' case.
            If SouMc <> NewMc Then
                Dim lngTable(100) As String, i As Integer
                i = 0
                i += 1 : lngTable(i) = "报损待审核单"
                i += 1 : lngTable(i) = "报损单"
                i += 1 : lngTable(i) = "报溢待审核单"
                i += 1 : lngTable(i) = "报溢单"
                i += 1 : lngTable(i) = "出入金记录"
                i += 1 : lngTable(i) = "单据操作历史"
                i += 1 : lngTable(i) = "费用支出"
                i += 1 : lngTable(i) = "付款单"
                i += 1 : lngTable(i) = "会员充值记录表"
                i += 1 : lngTable(i) = "进货待审核单总表"
                i += 1 : lngTable(i) = "进货总表"
                i += 1 : lngTable(i) = "库存动态表"
                i += 1 : lngTable(i) = "聊天记录"
                i += 1 : lngTable(i) = "零售总表"
                i += 1 : lngTable(i) = "盘点待审核单"
                i += 1 : lngTable(i) = "盘点单"
                i += 1 : lngTable(i) = "批发待审核单总表"
                i += 1 : lngTable(i) = "其它收入"
                i += 1 : lngTable(i) = "商品促销单总表"
                i += 1 : lngTable(i) = "收款单"
                i += 1 : lngTable(i) = "调拨待审核单"
                i += 1 : lngTable(i) = "调拨单"
                i += 1 : lngTable(i) = "系统日志"
                i += 1 : lngTable(i) = "转仓单"
                i += 1 : lngTable(i) = "转仓待审核单"
                i += 1 : lngTable(i) = "会员积分表"
                For X As Integer = 1 To i
                    Str = "update [" & lngTable(X) & "] set [机器编号]='" & SqlText(NewMc) & "' where [机器编号]='" & SqlText(SouMc) & "'"
                    CNmain.RunSql(Str.ToString)
                Next

            End If

            CNmain.Commit()
            ' When the edited machine is the one this program runs as, the in-memory number, the
            ' defaults and the stored parameter all move to the new number.
            If OC_Curr_jqbh = SouMc Then
                OC_Curr_jqbh = NewMc
                Read_Jqbh_Default_Info()
                write_gsxx_simp_para("机器编号", NewMc)
            End If
            Return True
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("机器更改失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the machine number already exists or the lookup fails; in both cases a
    ''' message is shown.
    ''' </summary>
    Private Function JQ_Check_Have_Samp(ByVal Mc As String) As Boolean
        Dim Str As String = "select 机器编号 from 默认机器信息 where 机器编号='" & SqlText(Mc) & "' "
        Dim Dr As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql(Str, Dr)
            If Dr.HasRows Then MessageBox.Show("机器编号已存在，不可以有重复！") : Return True
            Return False
        Catch ex As Exception
            MessageBox.Show("检查机器编号是否重复失败！" & vbCrLf & ex.Message)
            Return True
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
    End Function

    Private Sub BtnHelp_Jqbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp_Jqbh.Click
        Show_Help("机器编号")
    End Sub

    Private Sub btnhelp_store_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhelp_store.Click
        Show_Help("门店说明")
    End Sub

    ''' <summary>
    ''' Shows each button group only to users with the matching right. The three store buttons share
    ''' one check, the three warehouse buttons share one check, and each machine button checks
    ''' separately.
    ''' </summary>
    Private Sub FrmStore_Ck_Jqbh_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        BtnStore_Add.Visible = OC_Check_Ygqx("管理门店信息", False, "")
        BtnStore_Chg.Visible = BtnStore_Add.Visible
        BtnStore_Del.Visible = BtnStore_Add.Visible
        BtnJq_Add.Visible = OC_Check_Ygqx("定义机器编号", False, "")
        BtnJq_Chg.Visible = OC_Check_Ygqx("定义机器编号", False, "")
        BtnJq_Del.Visible = OC_Check_Ygqx("定义机器编号", False, "")
        BtnCk_Add.Visible = OC_Check_Ygqx("管理仓库信息", False, "")
        BtnCk_Chg.Visible = BtnCk_Add.Visible
        BtnCk_Del.Visible = BtnCk_Add.Visible
        ' The form closes when the user holds none of the three management rights.
        If BtnStore_Add.Visible = False And BtnJq_Add.Visible = False And BtnCk_Add.Visible = False Then
            MessageBox.Show("您没有管理这些信息的权限！") : Me.Close()
            Exit Sub
        End If

    End Sub
End Class
