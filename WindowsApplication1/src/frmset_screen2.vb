' Edits the second-screen display settings, which are held in shared variables outside this form.
' On load it copies them into the controls, first pulling each numeric setting into its control's
' range. Save copies the controls back into those variables and then calls write_gsxx, so every
' save path goes through it.
Option Compare Text
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Public Class frmset_screen2

    Private Sub frmset_pay_wx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chkscreen2_disp.Checked = IIf(LOC_Int_Screen2_Disp = 0, False, True)
        ' Setting a NumericUpDown Value outside Minimum..Maximum throws, so the stored setting is
        ' clamped first and the clamped value is kept, e.g. with a Maximum of 60 a stored 90
        ' becomes 60.
        If LOC_Int_Screen2_formJqToDispGG > NUD_Screen2_formJqToDispGG.Maximum Then LOC_Int_Screen2_formJqToDispGG = NUD_Screen2_formJqToDispGG.Maximum
        If LOC_Int_Screen2_formJqToDispGG < NUD_Screen2_formJqToDispGG.Minimum Then LOC_Int_Screen2_formJqToDispGG = NUD_Screen2_formJqToDispGG.Minimum
        NUD_Screen2_formJqToDispGG.Value = LOC_Int_Screen2_formJqToDispGG
        If LOC_Int_Screen2_GGPicDispSPEED > NUDScreen2_GGPicDispSPEED.Maximum Then LOC_Int_Screen2_GGPicDispSPEED = NUDScreen2_GGPicDispSPEED.Maximum
        If LOC_Int_Screen2_GGPicDispSPEED < NUDScreen2_GGPicDispSPEED.Minimum Then LOC_Int_Screen2_GGPicDispSPEED = NUDScreen2_GGPicDispSPEED.Minimum
        NUDScreen2_GGPicDispSPEED.Value = LOC_Int_Screen2_GGPicDispSPEED

        txtScreen2_picpath.Text = LOC_Str_Screen2_picpath
        ' Only the exact mode string "动态" selects the dynamic option; any other value, including
        ' an empty one, falls back to the fixed-picture option.
        If LOC_Str_Screen2_Pic_Disp_Mode = "动态" Then
            optdtdisp.Checked = True
        Else
            optgzdisp.Checked = True
        End If
        txtgzpicfilename.Text = LOC_Str_Screen2_Pic_Disp_gz_picfilename
    End Sub
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        ' The success message appears once Save returns, so it does not report what write_gsxx
        ' did.
        Call Save()
        MessageBox.Show("保存成功！")
    End Sub
    Private Sub Save()
        ' The checkbox is stored as 1 or 0, matching the load test that treats any nonzero value
        ' as checked.
        LOC_Int_Screen2_Disp = IIf(chkscreen2_disp.Checked = True, 1, 0)
        LOC_Int_Screen2_formJqToDispGG = NUD_Screen2_formJqToDispGG.Value
        LOC_Int_Screen2_GGPicDispSPEED = NUDScreen2_GGPicDispSPEED.Value
        LOC_Str_Screen2_picpath = txtScreen2_picpath.Text
        ' The two option buttons map to two mode strings, and the load logic reads them back the
        ' same way.
        If optdtdisp.Checked Then
            LOC_Str_Screen2_Pic_Disp_Mode = "动态"
        Else
            LOC_Str_Screen2_Pic_Disp_Mode = "固定"
        End If
        LOC_Str_Screen2_Pic_Disp_gz_picfilename = txtgzpicfilename.Text
        Call write_gsxx()
    End Sub

    Private Sub BtnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectFile.Click
        Dim DialogResult As New FolderBrowserDialog
        Dim LOC_Result As Windows.Forms.DialogResult = DialogResult.ShowDialog()
        DialogResult.Dispose()
        If LOC_Result = Windows.Forms.DialogResult.OK Then
            txtScreen2_picpath.Text = DialogResult.SelectedPath
        End If
    End Sub
    Private Sub btntest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Save()
    End Sub

    Private Sub btnhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhelp.Click
        Call MyProg.Mdl_公共子程序.Show_Help("双屏收银机")
    End Sub

    Private Sub BtnSelectpicFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectpicFile.Click
        Dim dlg As New OpenFileDialog()
        dlg.InitialDirectory = LOC_Str_default_File_Path
        dlg.Filter = "图片文件|*.jpg;*.bmp;*.gif;*.png"
        dlg.FilterIndex = 1
        ' Cancelling leaves the current picture file name untouched.
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtgzpicfilename.Text = dlg.FileName
        Else
            Exit Sub
        End If
    End Sub
End Class
