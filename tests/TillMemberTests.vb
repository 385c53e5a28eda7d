Imports System.Reflection
Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyVal

''' <summary>B6: a member taken at the till (frmqt, opened from frmmain) whose date fields are empty.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class TillMemberTests
    <SetUp> Public Sub SetUp()
        Fz.Start()
    End Sub
    <TearDown> Public Sub TearDown()
        Fz.Stop()
    End Sub

    Private Shared Sub Call_Private(ByVal O As Object, ByVal Name As String, ParamArray Args() As Object)
        O.GetType.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(O, Args)
    End Sub

    ''' <summary>Runs A once for each new modal form, after the answering timer's tick returns.</summary>
    Private Shared Sub On_Dialogs(ByVal A As Action(Of Form))
        Dim Seen As New HashSet(Of Form)
        Fz.OnDialog = Sub(D As Form)
                          If Seen.Add(D) Then D.BeginInvoke(New MethodInvoker(Sub() A(D)))
                      End Sub
    End Sub

    <Test> Public Sub B6_Member_With_Empty_Dates_Taken_And_Sale_Saved()
        CNmain.RunSql("insert into 新商品信息 (商品编号,商品名称,颜色组,尺码组,颜色,尺码,零售价,会员价,零售折扣,单位,使用) values ('A1','品A1','均色','均码','均色','均码',100,90,1,'件',1)")
        CNmain.RunSql("insert into spyscmb (仓库,商品编号,颜色,尺码,数量) values ('总仓','A1','均色','均码',10)")
        CNmain.RunSql("insert into spyscmzjm (助记码,商品编号,颜色,尺码) values ('69A1','A1','均色','均码')")
        ' no birthday, no card dates, no validity period: as an imported or hand-added member
        CNmain.RunSql("insert into 会员信息 (会员卡号,姓名,卡内余额,出生日期,起始消费时间,终止消费时间) values ('V1','张三',0,'','','')")
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmqt)(M.前台零售ToolStripMenuItem1)
        On_Dialogs(Sub(D) If TypeOf D Is frmhyxx_GetHykh Then CType(D, frmhyxx_GetHykh).txthykh.Text = "V1" : CType(D, frmhyxx_GetHykh).btnok.PerformClick())
        Call_Private(F.btnhyk, "OnClick", EventArgs.Empty) : Fz.Pump(50)
        Assert.That(F.lbhykh.Text, [Is].EqualTo("V1"))
        Assert.That(F.lbhy_info.Text, Does.Contain("张三"), String.Join("|", Fz.Msgs))
        F.txtbhtm.Text = "69A1"
        Call_Private(F, "txtbhtm_KeyDown", F.txtbhtm, New KeyEventArgs(Keys.Return)) : Fz.Pump(50)
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(90D), "member price")
        On_Dialogs(Sub(D)
                       If TypeOf D Is frmqt_jywc Then
                           CType(D, frmqt_jywc).txtje1.Text = "90" : CType(D, frmqt_jywc).btnok.PerformClick()
                       ElseIf TypeOf D Is frmqt_zl Then
                           D.Close()
                       End If
                   End Sub)
        Call_Private(F.BtnJs_Cash, "OnClick", EventArgs.Empty) : Fz.Pump(50)
        Assert.That(Fz.Msgs.Where(Function(x) Not x.StartsWith("系统将结束期初建帐状态")), [Is].Empty)
        Assert.That(CStr(Fz.Q("select 会员卡号||'/'||合计金额 from 零售总表")), [Is].EqualTo("V1/90"))
    End Sub
End Class
