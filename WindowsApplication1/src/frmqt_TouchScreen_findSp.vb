' Implements an on-screen touch keypad that builds a code in its own txtcpbh box and copies it,
' with the chklike checkbox state, into the frmqt form given to the constructor. Each key press
' edits the local text first and then pushes both values to that form.
Option Compare Text
Imports WindowsApplication1.MyProg

Public Class frmqt_TouchScreen_findSp
    Dim Fqt As frmqt
    Public Sub New(ByRef _Fqt As frmqt)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        Fqt = _Fqt

    End Sub
    ''' <summary>
    ''' The button caption picks the action, so a renamed caption changes behaviour. For example,
    ''' typing "A" while "12" is fully selected gives "A", not "12A".
    ''' </summary>
    Private Sub BtnNum7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNum7.Click, BtnNum6.Click, BtnNum5.Click, BtnNum0.Click, btninput_cls.Click, btninput_del.Click, BtnJ.Click, BtnW.Click, BtnD.Click, BtnP.Click, BtnA.Click, BtnB.Click, BtnC.Click, BtnE.Click, BtnQ.Click, BtnF.Click, BtnG.Click, BtnH.Click, BtnI.Click, BtnK.Click, BtnL.Click, BtnM.Click, BtnN.Click, BtnNum1.Click, BtnNum2.Click, BtnNum3.Click, BtnNum4.Click, BtnNum8.Click, BtnNum9.Click, BtnNumDot.Click, BtnO.Click, BtnR.Click, BtnS.Click, BtnT.Click, BtnU.Click, BtnV.Click, BtnX.Click, BtnY.Click, BtnZ.Click
        Dim Btn As New Button
        Btn = sender
        Select Case Btn.Text
            Case "清空"
                txtcpbh.Text = ""
            Case "删除"
                ' Lengths of 0 or 1 both end up empty, so Substring never receives a negative
                ' length.
                If txtcpbh.Text.Length > 1 Then
                    txtcpbh.Text = txtcpbh.Text.Substring(0, txtcpbh.Text.Length - 1)
                Else
                    txtcpbh.Text = ""
                End If
            Case Else
                If txtcpbh.SelectedText = txtcpbh.Text Then
                    txtcpbh.Text = Btn.Text
                Else
                    txtcpbh.Text &= Btn.Text
                End If
        End Select
        Fqt.chklike.Checked = chklike.Checked
        Fqt.txtcpbh.Text = txtcpbh.Text
        Fqt.txtcpbh.Parent.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnok.Click
        Me.Close()
    End Sub

    Private Sub chklike_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chklike.Click
        ' Keeps the target checkbox in step even when no key is pressed afterwards.
        Fqt.chklike.Checked = chklike.Checked
    End Sub
End Class
