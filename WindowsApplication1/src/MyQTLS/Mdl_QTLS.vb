Option Compare Text

Namespace MyQTLS
    ''' <summary>
    ''' 前台零售:交易挂起(挂单)与弹出(取单)。挂起的交易只保存在内存中，序号从1开始。
    ''' </summary>
    Module Mdl_QTLS

        ''' <summary>
        ''' Holds suspended retail sales in memory: each _JYGQ_REC keeps the grid rows and header
        ''' values of one sale, stored 1-based in a private array that the JYGQ_REC setter grows as
        ''' needed. JYGQ_TotalNum counts the held sales and is kept up to date by callers and by TC,
        ''' which returns one record and closes the gap it leaves.
        ''' </summary>
        Public Structure _JYGQ_REC
            Public Add_Row_Field() As Mdl_全局变量._Ret_Input_Val '挂起时表格中的每一行
            Public rq As Date               '挂起时间
            Public hjsl As Decimal          '合计数量
            Public hjje As Decimal          '合计金额
            Public hykh As String           '会员卡号
            Public hy_info As String        '会员信息
            Public ck As String             '仓库
            Public djbz As String           '单据备注
            Public th_flag As Boolean       '是否为退货
            Public ywy As String            '业务员
            Public jyzk As Decimal          '交易折扣
        End Structure

        ''' <summary>
        ''' 当前挂起的交易笔数
        ''' </summary>
        Public JYGQ_TotalNum As Integer = 0

        Private _JYGQ_REC_Arr(0) As _JYGQ_REC

        ''' <summary>
        ''' 第Index笔挂起的交易(1..JYGQ_TotalNum)；写入时数组自动扩大
        ''' </summary>
        Public Property JYGQ_REC(ByVal Index As Integer) As _JYGQ_REC
            Get
                If Index < 0 OrElse Index > _JYGQ_REC_Arr.GetUpperBound(0) Then Return Nothing
                Return _JYGQ_REC_Arr(Index)
            End Get
            Set(ByVal value As _JYGQ_REC)
                If Index < 0 Then Exit Property
                ' ReDim Preserve grows the array only up to Index, and the setter never changes
                ' JYGQ_TotalNum.
                If Index > _JYGQ_REC_Arr.GetUpperBound(0) Then ReDim Preserve _JYGQ_REC_Arr(Index)
                _JYGQ_REC_Arr(Index) = value
            End Set
        End Property

        ''' <summary>
        ''' 弹出第Index笔挂起的交易：返回该记录，并从挂单中删除，后面的记录依次前移
        ''' </summary>
        Public Function TC(ByVal Index As Integer) As _JYGQ_REC
            If Index < 1 OrElse Index > JYGQ_TotalNum Then Return Nothing
            TC = _JYGQ_REC_Arr(Index)
            ' Shifts later records down one slot: with 3 held, TC(1) moves 2 to 1 and 3 to 2,
            ' clears slot 3 and leaves a count of 2.
            For i As Integer = Index To JYGQ_TotalNum - 1
                _JYGQ_REC_Arr(i) = _JYGQ_REC_Arr(i + 1)
            Next
            _JYGQ_REC_Arr(JYGQ_TotalNum) = Nothing
            JYGQ_TotalNum -= 1
        End Function

    End Module
End Namespace
