' Lets the user choose which .frx print template each document type uses, then test-print any of
' them with a sample document. On load, each text box is filled from a shared LOC_Str_PrnFile_*
' setting, and the browse buttons put a chosen file name into the matching box. OK copies every
' box back into its setting and calls Write_Gsxx. Each test button follows the same order: check
' that the file exists in Application.StartupPath, construct the matching business form, and
' optionally put it in view mode. It then shows the form minimized and hidden, calls its Prn_Dj
' with the template name, and closes it.
Option Compare Text
Imports WindowsApplication1.Mdl_全局变量
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Imports System.IO
Public Class frmset_prn
    ''' <summary>
    ''' The permission check runs in the constructor, so a user without the right gets a form that
    ''' is already closed. Code that constructs a form can test IsDisposed to see this, as this file
    ''' does for every form it creates.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        SetIcon(Me)
        ' OC_Check_Ygqx returning False ends construction early after Close, so no later setup in
        ' the constructor runs for a denied user.
        If OC_Check_Ygqx("打印设置", True, "") = False Then
            Me.Close()
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Returns only the bare file name, not the folder, or "" when the dialog is cancelled.
    ''' Choosing C:\App\sale.frx yields "sale.frx". Choosing D:\x\a.frx yields "a.frx", which the
    ''' test buttons then look for in the startup folder, because every existence check joins the
    ''' name to Application.StartupPath.
    ''' </summary>
    Private Function Select_Mb_FileName() As String
        Dim ofd As New OpenFileDialog
        Dim result As Integer
        '设置初始目录
        ofd.InitialDirectory = Application.StartupPath
        '设置文件过滤器
        ofd.Filter = "打印格式文件 *.frx|*.frx"
        '设置过滤器索引
        ofd.FilterIndex = 1
        '打开文件对话框
        result = ofd.ShowDialog()
        ' The dialog is disposed before FileName is read, so the result code captured above is
        ' what decides the outcome.
        ofd.Dispose()
        If result = Windows.Forms.DialogResult.OK Then
            ' Path.GetFileName strips the directory, which is why templates are expected to live
            ' beside the executable.
            Select_Mb_FileName = Path.GetFileName(ofd.FileName)
            Exit Function
        End If
        Return ""
    End Function

    ''' <summary>
    ''' One handler serves every browse button and routes by the sender's Name to the text box of
    ''' the same suffix. To add a new template type, add its button to the Handles list and a
    ''' matching Case, or the chosen name is silently dropped.
    ''' </summary>
    Private Sub btnselectpath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselectlsth.Click, btnselectjhth.Click, btnselectpd.Click, btnselectzc.Click, btnselectjh.Click, btnselectls.Click, btnselectpf.Click, btnselectcj.Click, btnselectbs.Click, btnselectpfth.Click, btnselectby.Click, btnselectrj.Click, btnselecthycz.Click, btnselectspbq.Click, btnselectdb.Click, btnselectreport.Click, btnselectfyzc.Click, btnselectqtsr.Click, btnselectjhtk.Click, btnselectpftk.Click, btnselectJFUse.Click, btnselectjbbb.Click, btnselectkhbq.Click
        Dim FileName As String
        FileName = Select_Mb_FileName()
        ' An empty result means the dialog was cancelled, so the current box value is kept
        ' unchanged.
        If FileName = "" Then Exit Sub
        ' Option Compare Text makes these name comparisons case-insensitive. The CType cast
        ' assumes the sender is a Button, which holds for every control in the Handles list.
        Select Case CType(sender, Button).Name
            Case btnselectls.Name
                txtls.Text = FileName
            Case btnselectlsth.Name
                txtlsth.Text = FileName
            Case btnselectzc.Name
                txtzc.Text = FileName
            Case btnselectpd.Name
                txtpd.Text = FileName
            Case btnselectjh.Name
                txtjh.Text = FileName
            Case btnselectjhth.Name
                txtjhth.Text = FileName
            Case btnselectjhtk.Name
                txtjhtk.Text = FileName
            Case btnselectpf.Name
                txtpf.Text = FileName
            Case btnselectpfth.Name
                txtpfth.Text = FileName
            Case btnselectpftk.Name
                txtpftk.Text = FileName
            Case btnselectbs.Name
                txtbs.Text = FileName
            Case btnselectby.Name
                txtby.Text = FileName
            Case btnselectdb.Name
                txtdb.Text = FileName
            Case btnselectcj.Name
                txtcj.Text = FileName
            Case btnselectrj.Name
                txtrj.Text = FileName
            Case btnselecthycz.Name
                txthycz.Text = FileName
            Case btnselectspbq.Name
                txtspbq.Text = FileName
            Case btnselectreport.Name
                txtreport.Text = FileName
            Case btnselectqtsr.Name
                txtqtsr.Text = FileName
            Case btnselectfyzc.Name
                txtfyzc.Text = FileName
            Case btnselectJFUse.Name
                txtJFUse.Text = FileName
            Case btnselectjbbb.Name
                txtjbbb.Text = FileName
            Case btnselectkhbq.Name
                txtkhbq.Text = FileName
        End Select
    End Sub

    ''' <summary>
    ''' Loads each box from its global setting. The pairings must stay identical to those in
    ''' Btnok_Click, or a value would be saved under a different template type, for example txtjbbb
    ''' with LOC_Str_PrnFile_Jbbb.
    ''' </summary>
    Private Sub frmset_prnset_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtls.Text = LOC_Str_PrnFile_ls
        txtlsth.Text = LOC_Str_PrnFile_lsth
        txtzc.Text = LOC_Str_PrnFile_zc
        txtpd.Text = LOC_Str_PrnFile_pd
        txtjh.Text = LOC_Str_PrnFile_jh
        txtjhth.Text = LOC_Str_PrnFile_jhth
        txtjhtk.Text = LOC_Str_PrnFile_jhtk
        txtpf.Text = LOC_Str_PrnFile_pf
        txtpfth.Text = LOC_Str_PrnFile_pfth
        txtpftk.Text = LOC_Str_PrnFile_pftk
        txtbs.Text = LOC_Str_PrnFile_bs
        txtby.Text = LOC_Str_PrnFile_by
        txtdb.Text = LOC_Str_PrnFile_db
        txtcj.Text = LOC_Str_PrnFile_cj
        txtrj.Text = LOC_Str_PrnFile_rj
        txthycz.Text = LOC_Str_PrnFile_hycz
        txtspbq.Text = LOC_Str_PrnFile_spbq
        txtreport.Text = LOC_Str_PrnFile_report
        txtqtsr.Text = LOC_Str_PrnFile_qtsr
        txtfyzc.Text = LOC_Str_PrnFile_fyzc
        txtJFUse.Text = LOC_Str_PrnFile_JFUse
        txtjbbb.Text = LOC_Str_PrnFile_Jbbb
        txtkhbq.Text = LOC_Str_PrnFile_khbq
        ' The list is cleared before adding, so reloading the form does not duplicate entries. The
        ' four entries are format strings with one to four decimal places.
        cmbprn_zk_xsd.Items.Clear()
        cmbprn_zk_xsd.Items.Add("0.0")
        cmbprn_zk_xsd.Items.Add("0.00")
        cmbprn_zk_xsd.Items.Add("0.000")
        cmbprn_zk_xsd.Items.Add("0.0000")
        ' The stored value is assigned as Text after the list is filled, so it shows even when it
        ' matches none of the four entries.
        cmbprn_zk_xsd.Text = LOC_Str_Prn_Zk_Xsd
    End Sub

    ''' <summary>
    ''' Writes every box back into its global setting, using the same pairs as the Load handler, and
    ''' only then calls Write_Gsxx. The wait cursor covers that call.
    ''' </summary>
    Private Sub Btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnok.Click
        LOC_Str_PrnFile_ls = txtls.Text
        LOC_Str_PrnFile_lsth = txtlsth.Text
        LOC_Str_PrnFile_zc = txtzc.Text
        LOC_Str_PrnFile_pd = txtpd.Text
        LOC_Str_PrnFile_jh = txtjh.Text
        LOC_Str_PrnFile_jhth = txtjhth.Text
        LOC_Str_PrnFile_jhtk = txtjhtk.Text
        LOC_Str_PrnFile_pf = txtpf.Text
        LOC_Str_PrnFile_pfth = txtpfth.Text
        LOC_Str_PrnFile_pftk = txtpftk.Text

        LOC_Str_PrnFile_bs = txtbs.Text
        LOC_Str_PrnFile_by = txtby.Text
        LOC_Str_PrnFile_db = txtdb.Text
        LOC_Str_PrnFile_cj = txtcj.Text
        LOC_Str_PrnFile_rj = txtrj.Text
        LOC_Str_PrnFile_hycz = txthycz.Text
        LOC_Str_PrnFile_spbq = txtspbq.Text
        LOC_Str_PrnFile_report = txtreport.Text
        LOC_Str_PrnFile_qtsr = txtqtsr.Text
        LOC_Str_PrnFile_fyzc = txtfyzc.Text
        LOC_Str_PrnFile_JFUse = txtJFUse.Text
        LOC_Str_PrnFile_Jbbb = txtjbbb.Text
        LOC_Str_PrnFile_khbq = txtkhbq.Text
        LOC_Str_Prn_Zk_Xsd = cmbprn_zk_xsd.Text

        Cursor = Cursors.WaitCursor
        Write_Gsxx()
        Cursor = Cursors.Default
        MessageBox.Show("保存成功！")
        ' Setting DialogResult on a form shown modally closes it and returns OK to the caller.
        ' Btnclose_Click does the same with Cancel.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Shared by three buttons. The plain button uses TH_Flag False with type Jh_zsd. The th button
    ''' uses TH_Flag True with Jh_zsd. The tk button uses TH_Flag True with Jh_cjtzd. The selected
    ''' type goes only to the Frmjh constructor, while Prn_Dj below is always given
    ''' YwDj_Type.Jh_zsd.
    ''' </summary>
    Private Sub btnsetjh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetjh.Click, btnsetjhth.Click, btnsetjhtk.Click
        Dim Prn_MbFilename As String = ""
        Dim PrnDjType As String = ""
        Dim TH_Flag As Boolean
        Select Case CType(sender, Button).Name
            Case btnsetjh.Name
                Prn_MbFilename = txtjh.Text
                TH_Flag = False
                PrnDjType = YwDj_Type.Jh_zsd
            Case btnsetjhth.Name
                Prn_MbFilename = txtjhth.Text
                TH_Flag = True
                PrnDjType = YwDj_Type.Jh_zsd
            Case btnsetjhtk.Name
                Prn_MbFilename = txtjhtk.Text
                TH_Flag = True
                PrnDjType = YwDj_Type.Jh_cjtzd
        End Select

        ' The name is joined to the startup folder with a backslash. An empty box produces the
        ' folder path itself followed by a backslash, and File.Exists returns False for a
        ' directory, so the message is shown and nothing is constructed.
        If System.IO.File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As Frmjh
        frm = New Frmjh(PrnDjType, False)
        ' IsDisposed catches a form whose own constructor closed it, for example after a failed
        ' permission check.
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub
        ' The form is put into the view state before printing. If it refuses, it is disposed here
        ' because it was never shown and so would not be released by Close.
        If frm.Set_Window_Work_State("查看", False) = False Then
            frm.Dispose()
            Exit Sub
        End If
        frm.TH_Flag = TH_Flag
        frm.ZF_Flag = False
        ' The form is minimized before Show and hidden right after. Show raises its Load event so
        ' the controls Prn_Dj relies on are set up, while the user barely sees the window.
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        ' The empty string and True are passed with the template name from the box, so the sample
        ' prints with the file under test rather than the saved setting.
        frm.Prn_Dj(YwDj_Type.Jh_zsd, "", True, Prn_MbFilename)
        ' Closing a non-modal form that was shown also disposes it, so nothing from the test print
        ' is left open.
        frm.Close()
    End Sub

    ''' <summary>
    ''' Same sequence as btnsetjh_Click, using frmpf. The plain button gives Pf_zsd with TH_Flag
    ''' False, the th button Pf_zsd with True, and the tk button pf_cjtzd with True. Prn_Dj always
    ''' receives Pf_zsd.
    ''' </summary>
    Private Sub BTNSETPF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSETPF.Click, BTNSETPFTH.Click, btnsetpftk.Click
        Dim Prn_MbFilename As String = ""
        Dim PrnDjType As String = ""
        Dim TH_Flag As Boolean
        Select Case CType(sender, Button).Name
            Case BTNSETPF.Name
                Prn_MbFilename = txtpf.Text
                TH_Flag = False
                PrnDjType = YwDj_Type.Pf_zsd
            Case BTNSETPFTH.Name
                Prn_MbFilename = txtpfth.Text
                TH_Flag = True
                PrnDjType = YwDj_Type.Pf_zsd
            Case btnsetpftk.Name
                Prn_MbFilename = txtpftk.Text
                TH_Flag = True
                PrnDjType = YwDj_Type.pf_cjtzd
        End Select
        If System.IO.File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As frmpf
        frm = New frmpf(PrnDjType, False)
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub
        ' Unlike the Frmjh path, Set_Window_Work_State is called here with only the state text.
        If frm.Set_Window_Work_State("查看") = False Then
            frm.Dispose()
            Exit Sub
        End If
        frm.TH_Flag = TH_Flag
        frm.ZF_Flag = False
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        frm.Prn_Dj(YwDj_Type.Pf_zsd, "", True, Prn_MbFilename)
        frm.Close()
    End Sub


    ''' <summary>
    ''' Test print for the txtpd template through frmkcpd, using Pd_zsd. There is no type or TH
    ''' choice to make, so only ZF_Flag is set before printing.
    ''' </summary>
    Private Sub btnsetpd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetpd.Click
        Dim Prn_MbFilename As String = ""
        Dim PrnDjType As String = ""
        Dim TH_Flag As Boolean
        Prn_MbFilename = txtpd.Text
        TH_Flag = False
        If File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As frmkcpd
        frm = New frmkcpd(False)
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub
        If frm.Set_Window_Work_State("查看") = False Then
            frm.Dispose()
            Exit Sub
        End If
        frm.ZF_Flag = False
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        frm.Prn_Dj(YwDj_Type.Pd_zsd, "", True, Prn_MbFilename)
        frm.Close()
    End Sub

    ''' <summary>
    ''' Test print for the txtzc template through frmkczc, using the same construct, view, show,
    ''' hide, print, close sequence with Zc_zsd.
    ''' </summary>
    Private Sub btnsetzc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetzc.Click
        Dim Prn_MbFilename As String = ""
        Dim PrnDjType As String = ""
        Dim TH_Flag As Boolean
        Prn_MbFilename = txtzc.Text
        TH_Flag = False
        If File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As frmkczc
        frm = New frmkczc(False)
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub
        If frm.Set_Window_Work_State("查看") = False Then
            frm.Dispose()
            Exit Sub
        End If
        frm.ZF_Flag = False
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        frm.Prn_Dj(YwDj_Type.Zc_zsd, "", True, Prn_MbFilename)
        frm.Close()
    End Sub

    ''' <summary>
    ''' Test print for the txtbs template through frmkcbs, with Bs_zsd.
    ''' </summary>
    Private Sub btnsetbs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetbs.Click
        Dim Prn_MbFilename As String = ""
        Dim PrnDjType As String = ""
        Dim TH_Flag As Boolean
        Prn_MbFilename = txtbs.Text
        TH_Flag = False
        If File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As frmkcbs
        frm = New frmkcbs(False)
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub
        If frm.Set_Window_Work_State("查看") = False Then
            frm.Dispose()
            Exit Sub
        End If
        frm.ZF_Flag = False
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        frm.Prn_Dj(YwDj_Type.Bs_zsd, "", True, Prn_MbFilename)
        frm.Close()
    End Sub

    ''' <summary>
    ''' Test print for the txtby template through frmkcby, with By_zsd.
    ''' </summary>
    Private Sub btnsetby_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetby.Click
        Dim Prn_MbFilename As String = ""
        Dim PrnDjType As String = ""
        Dim TH_Flag As Boolean
        Prn_MbFilename = txtby.Text
        TH_Flag = False
        If File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As frmkcby
        frm = New frmkcby(False)
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub
        If frm.Set_Window_Work_State("查看") = False Then
            frm.Dispose()
            Exit Sub
        End If
        frm.ZF_Flag = False
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        frm.Prn_Dj(YwDj_Type.By_zsd, "", True, Prn_MbFilename)
        frm.Close()
    End Sub

    ''' <summary>
    ''' Test print for the txtdb template through frmkcdb, with Db_zsd.
    ''' </summary>
    Private Sub btnsetdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetdb.Click
        Dim Prn_MbFilename As String = ""
        Dim PrnDjType As String = ""
        Dim TH_Flag As Boolean
        Prn_MbFilename = txtdb.Text
        TH_Flag = False
        If File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As frmkcdb
        frm = New frmkcdb(False)
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub
        If frm.Set_Window_Work_State("查看") = False Then
            frm.Dispose()
            Exit Sub
        End If
        frm.ZF_Flag = False
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        frm.Prn_Dj(YwDj_Type.Db_zsd, "", True, Prn_MbFilename)
        frm.Close()
    End Sub

    ''' <summary>
    ''' frmqt_crj serves two templates. The type passed to its constructor and to Prn_Dj picks which
    ''' one, Cj here and Rj in btnsetrj_Click. No view-state step or flags are set on this form.
    ''' </summary>
    Private Sub btnsetcj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetcj.Click
        Dim Prn_MbFilename As String = ""
        Prn_MbFilename = txtcj.Text
        If File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As frmqt_crj
        frm = New frmqt_crj(YwDj_Type.Cj, False)
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        frm.Prn_Dj(YwDj_Type.Cj, "", True, Prn_MbFilename)
        frm.Close()
    End Sub


    ''' <summary>
    ''' Same as btnsetcj_Click but with YwDj_Type.Rj, so the txtrj template is printed.
    ''' </summary>
    Private Sub btnsetrj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetrj.Click
        Dim Prn_MbFilename As String = ""
        Prn_MbFilename = txtrj.Text
        If File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As frmqt_crj
        frm = New frmqt_crj(YwDj_Type.Rj, False)
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        frm.Prn_Dj(YwDj_Type.Rj, "", True, Prn_MbFilename)
        frm.Close()
    End Sub

    ''' <summary>
    ''' Both buttons delegate to Prn_Set_LS. The plain one passes txtls with TH_Flag False, the th
    ''' one passes txtlsth with True, and both pass False for the test-page flag.
    ''' </summary>
    Private Sub btnsetls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetls.Click, btnsetlsth.Click

        If CType(sender, Button).Name = btnsetls.Name Then
            Prn_Set_LS(txtls.Text, False, False)
        Else
            Prn_Set_LS(txtlsth.Text, True, False)
        End If
        ' This Exit Sub only ends the handler; it does not skip any code.
        Exit Sub
    End Sub

    ''' <summary>
    ''' Public, so other forms can request a test print of this template, including with
    ''' Prn_Test_Page_Flag True. Unlike the other tests, the frmqt window is not hidden after Show,
    ''' and it prints with a fixed document key and count passed as literals.
    ''' </summary>
    Public Sub Prn_Set_LS(ByVal Prn_MbFilename As String, ByVal TH_Flag As Boolean, ByVal Prn_Test_Page_Flag As Boolean)
        If System.IO.File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As frmqt
        frm = New frmqt(False)
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub

        frm.TH_Flag = TH_Flag
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Prn_Dj("ls000044", 1, True, Prn_MbFilename, Prn_Test_Page_Flag)
        ' Close_Window_Prompt_Flag is cleared only around frm.Close and then set to True, not to
        ' whatever it held before. A value other than True before this call would therefore not be
        ' restored.
        Close_Window_Prompt_Flag = False
        frm.Close()
        Close_Window_Prompt_Flag = True
    End Sub

    ''' <summary>
    ''' Test print for the txthycz template through frmhyxx_hycz, whose Prn_Dj takes no document
    ''' type.
    ''' </summary>
    Private Sub btnsethycz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsethycz.Click
        Dim Prn_MbFilename As String = ""
        Prn_MbFilename = txthycz.Text

        If File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As frmhyxx_hycz
        frm = New frmhyxx_hycz(False)
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        frm.Prn_Dj("", True, Prn_MbFilename)
        frm.Close()
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Uses frmDOC_Tool only as a source of data. Once the form is shown and hidden, its DGV grid
    ''' is passed to the shared Prn_Dj with the label title and the template name, and the form is
    ''' then closed.
    ''' </summary>
    Private Sub btnsetspbq_Click(sender As Object, e As EventArgs) Handles btnsetspbq.Click
        Dim Prn_MbFilename As String = txtspbq.Text
        If System.IO.File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As frmDOC_Tool
        frm = New frmDOC_Tool("打印标价签")
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        With frm
            Prn_Dj(.DGV, "商品标签", "", True, Prn_MbFilename)
        End With
        frm.Close()
    End Sub

    ''' <summary>
    ''' Builds a two-row sample table with three columns, binds it to DGVtest on this form, and
    ''' prints that grid through frmprndgv. The template name gates the test through the existence
    ''' check but is not itself passed to frmprndgv.
    ''' </summary>
    Private Sub btnsetreport_Click(sender As Object, e As EventArgs) Handles btnsetreport.Click
        Dim Prn_MbFilename As String = txtreport.Text
        If System.IO.File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim tableA As New DataTable
        Dim frmprndgv As frmprndgv
        tableA.Columns.Add("序号", GetType(Integer))
        tableA.Columns.Add("编号", GetType(String))
        tableA.Columns.Add("名称", GetType(String))
        tableA.Rows.Add(1, "001", "张三")
        ' Both sample rows carry 1 in the first column, so the printout shows the same number
        ' twice.
        tableA.Rows.Add(1, "002", "李四")
        DGVtest.DataSource = tableA
        frmprndgv = New frmprndgv(DGVtest, "", "测试打印", "")
        If IsNothing(frmprndgv) = True OrElse frmprndgv.IsDisposed = True Then Exit Sub
        frmprndgv.Show()
        frmprndgv.Visible = False
        frmprndgv.Prn("修改", "")
        frmprndgv.Close()
    End Sub

    ''' <summary>
    ''' Test print for the txtqtsr template through frmqtsr, with the view-state step, and Prn_Dj
    ''' called with an empty string and True.
    ''' </summary>
    Private Sub BTNSETqtsr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetqtsr.Click
        Dim Prn_MbFilename As String = ""
        Prn_MbFilename = txtqtsr.Text
        If File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As frmqtsr
        frm = New frmqtsr(False)
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub
        If frm.Set_Window_Work_State("查看") = False Then
            frm.Dispose()
            Exit Sub
        End If
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        frm.Prn_Dj("", True, Prn_MbFilename)
        frm.Close()
    End Sub
    ''' <summary>
    ''' Test print for the txtfyzc template through frmfyzc, in the same way as BTNSETqtsr_Click.
    ''' </summary>
    Private Sub BTNSETfyzc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetfyzc.Click
        Dim Prn_MbFilename As String = ""
        Prn_MbFilename = txtfyzc.Text
        If File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As frmfyzc
        frm = New frmfyzc(False)
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub
        If frm.Set_Window_Work_State("查看") = False Then
            frm.Dispose()
            Exit Sub
        End If
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        frm.Prn_Dj("", True, Prn_MbFilename)
        frm.Close()
    End Sub

    ''' <summary>
    ''' Test print for the txtJFUse template through frmhyxx_jf_use. Here Prn_Dj takes a count of 1
    ''' and a trailing False in addition to the file name.
    ''' </summary>
    Private Sub BTNSETJFUse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetJFUse.Click
        Dim Prn_MbFilename As String = ""
        Prn_MbFilename = txtJFUse.Text
        If File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As frmhyxx_jf_use
        frm = New frmhyxx_jf_use(False)
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        frm.Prn_Dj(1, True, Prn_MbFilename, False)
        frm.Close()
    End Sub
    ''' <summary>
    ''' Test print for the txtjbbb template. Unlike the other forms, frmreport_jbbb is constructed
    ''' with True.
    ''' </summary>
    Private Sub BTNSETJbbb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetjbbb.Click
        Dim Prn_MbFilename As String = ""
        Prn_MbFilename = txtjbbb.Text
        If File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As frmreport_jbbb
        frm = New frmreport_jbbb(True)
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        frm.Prn_Dj(1, True, Prn_MbFilename)
        frm.Close()
    End Sub

    Private Sub BtnHelp_Click(sender As Object, e As EventArgs) Handles BtnHelp.Click
        ' Process.Start hands the address built from OCEAN_http_url to the system's default
        ' handler for http, so a download or browser opens outside this program.
        Process.Start("http://" & OCEAN_http_url & "/PROGAM/prn_edit.rar")
    End Sub

    ''' <summary>
    ''' Uses frmkh_Find as the source of the grid for the customer label test print, and closes it
    ''' afterwards.
    ''' </summary>
    Private Sub btnsetkhbq_Click(sender As Object, e As EventArgs) Handles btnsetkhbq.Click
        Dim Prn_MbFilename As String = txtkhbq.Text
        If System.IO.File.Exists(Application.StartupPath & "\" & Prn_MbFilename) = False Then
            MessageBox.Show(Prn_MbFilename & " 文件不存在，请检查！" & vbCrLf & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As frmkh_Find
        frm = New frmkh_Find
        If IsNothing(frm) = True OrElse frm.IsDisposed = True Then Exit Sub
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        ' The condition 1=0 is never true, so the search loads the grid's columns with no rows,
        ' and the label prints with an empty data set.
        frm.Find_kh("outform_in_sqlstr", "  1=0")
        ' The form is hidden only after Find_kh has run, so the search works on a shown, loaded
        ' form.
        frm.Visible = False
        With frm
            Prn_Dj(.DGV, "客户标签", "", True, Prn_MbFilename)
        End With
        frm.Close()
    End Sub
End Class
