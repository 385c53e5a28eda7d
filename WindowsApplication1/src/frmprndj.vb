' A modal print-options dialog that lists the installed printers, preselecting the default, and
' the .frx files in the application startup folder, preselecting the filename passed in. The
' preview and print buttons both close the dialog with OK and differ only in Pre_Flag, which the
' caller reads afterwards. Cancel closes it with Cancel. The export button opens frmprndgv on the
' same grid and type, and the paper-size button opens frmset_prn.
Option Compare Text
Public Class frmprndj
    Dim DGV As DataGridView
    Dim DjType As String

    Public Pre_Flag As Boolean = False

    ''' <summary>
    ''' The grid and type are kept for the export button. The lists are filled before the form is
    ''' shown.
    ''' </summary>
    Public Sub New(ByRef DGV As DataGridView, ByVal Prn_Filename As String, ByVal DjType As String)

        ' 此调用是设计器所必需的。
        InitializeComponent()
        Me.DGV = DGV
        Me.lbprnfile.Text = Prn_Filename
        Me.DjType = DjType

        Load_PrinterList()
        Load_PrintFileNmae(Prn_Filename)
    End Sub

    Private Sub Load_PrintFileNmae(ByVal Prn_Filename As String)
        Try
            Me.cmbprnfilename.Items.Clear()
            Dim dirs As String() = System.IO.Directory.GetFiles(System.Windows.Forms.Application.StartupPath)

            '定义一个循环控制变量
            Dim dir As Integer
            ' Each path is split on backslashes and its last segment is taken as the name, so
            ' "C:\app\bill.frx" gives "bill.frx" and then "frx". A name shorter than three
            ' characters throws in Substring and is skipped by the inner Catch.
            For dir = 0 To dirs.GetUpperBound(0)
                Try
                    Dim tcArray As String() = Split(dirs(dir), "\", -1, CompareMethod.Text)
                    Dim fn As String = tcArray(UBound(tcArray, 1))
                    Dim strhz As String = fn.Substring(fn.Length - 3, 3)
                    If strhz.ToUpper = "FRX" Then Me.cmbprnfilename.Items.Add(tcArray(UBound(tcArray, 1)))
                Catch ex As Exception
                End Try
            Next

            Me.cmbprnfilename.Text = Prn_Filename
        Catch ex As Exception
            ' If the folder cannot be read, the list stays empty and the passed name is not placed
            ' in the box.
            Exit Sub
        End Try
    End Sub

    Private Sub Load_PrinterList()

        Me.CmbPrinter.Items.Clear()
        ' With no printers, a placeholder entry is shown and printing is disabled.
        If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count <= 0 Then
            Me.CmbPrinter.Items.Add("没找到打印机 ")
            Me.btnprn.Enabled = False
        Else
            Dim strPrinters As String = ""
            ' A single settings object is reused, and its PrinterName is switched to each printer
            ' so that IsDefaultPrinter answers for that printer. If none is the default, the box
            ' text stays empty.
            Dim settings As New System.Drawing.Printing.PrinterSettings()
            For Each strPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                settings.PrinterName = strPrinter
                If settings.IsDefaultPrinter Then
                    strPrinters = strPrinter
                End If
                Me.CmbPrinter.Items.Add(strPrinter)
            Next
            Me.CmbPrinter.Text = strPrinters
        End If
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnprnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprnset.Click

        '设置自定义纸型大小
        Dim myfrmset_prn As frmset_prn = New frmset_prn
        If myfrmset_prn Is Nothing OrElse myfrmset_prn.IsDisposed Then
            Exit Sub
        End If
        myfrmset_prn.ShowDialog()
        myfrmset_prn.Dispose()
    End Sub

    Private Sub btnoutxls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnoutxls.Click

        Dim myfrmPrndgv As frmprndgv = New frmprndgv(Me.DGV, Me.DjType, "", "")
        If myfrmPrndgv Is Nothing OrElse myfrmPrndgv.IsDisposed Then
            Exit Sub
        End If
        myfrmPrndgv.ShowDialog()
        myfrmPrndgv.Dispose()
    End Sub


    Private Sub btnpre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpre.Click
        Me.Pre_Flag = True
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnprn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprn.Click
        Me.Pre_Flag = False
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmprndj_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' This runs on every activation, so it overrides the constructor's state. All three
        ' buttons need the same permission, and printing also needs at least one installed
        ' printer.
        Me.btnprn.Enabled = MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("打印、导出", False, "") AndAlso System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count > 0
        Me.btnoutxls.Enabled = MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("打印、导出", False, "")
        Me.btnpre.Enabled = MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("打印、导出", False, "")
    End Sub

End Class
