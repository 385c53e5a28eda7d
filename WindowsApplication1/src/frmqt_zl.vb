' Shows a post-sale status form whose label switches between a saving message and a saved message,
' and which closes on a key press or a click. It writes back to the owning frmqt through
' QTLS_ZL_input_str and can ask that form to reprint the current document via Prn_Dj. Allow_Close
' gates every close path.
Option Compare Text
Option Explicit On

Public Class frmqt_zl
    ''' <summary>
    ''' Owning form, used both to return the typed character and to reprint the document.
    ''' </summary>
    Dim fqt As frmqt
    ''' <summary>
    ''' Document number handed to Prn_Dj when F2 reprints; empty until the caller sets it.
    ''' </summary>
    Public Lsd_Djbh As String = ""

    ''' <summary>
    ''' When False, the key and click handlers return before closing the form.
    ''' </summary>
    Public Allow_Close As Boolean = True

    Sub New(ByRef _fqt As frmqt)
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        fqt = _fqt
    End Sub

    Private Sub frmqt_zl_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If txtjelj.Enabled Then
            TextBox1.Focus()
        End If
    End Sub

    Private Sub frmqt_zl_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If Allow_Close = False Then Exit Sub

        ' Cleared only after the Allow_Close check, so a blocked key leaves the previous value;
        ' cleared before the Enabled check, so a disabled form still resets it.
        fqt.QTLS_ZL_input_str = ""

        If Me.Enabled = False Then Exit Sub

        Select Case e.KeyCode
            ' These keys close without setting a character, so the owner reads an empty string.
            Case Keys.Enter, Keys.Escape, Keys.Space
                Me.Close()
                Exit Sub
            Case Keys.F2
                If OC_Check_Ygqx("零售_重复打印小票", False, "") Then
                    ' The form stays open after a reprint. Without permission, F2 falls through to
                    ' the mode check below and exits there without closing.
                    fqt.Prn_Dj(Lsd_Djbh, 1, False, "", False)
                    Exit Sub
                End If
        End Select

        ' Only in this mode do digit, letter and decimal keys pass a character back and close the form.
        If LOC_Int_qtls_ZL_input = 1 Then
            Select Case e.KeyCode
                Case Keys.NumPad0
                    fqt.QTLS_ZL_input_str = "0"
                Case Keys.NumPad1
                    fqt.QTLS_ZL_input_str = "1"
                Case Keys.NumPad2
                    fqt.QTLS_ZL_input_str = "2"
                Case Keys.NumPad3
                    fqt.QTLS_ZL_input_str = "3"
                Case Keys.NumPad4
                    fqt.QTLS_ZL_input_str = "4"
                Case Keys.NumPad5
                    fqt.QTLS_ZL_input_str = "5"
                Case Keys.NumPad6
                    fqt.QTLS_ZL_input_str = "6"
                Case Keys.NumPad7
                    fqt.QTLS_ZL_input_str = "7"
                Case Keys.NumPad8
                    fqt.QTLS_ZL_input_str = "8"
                Case Keys.NumPad9
                    fqt.QTLS_ZL_input_str = "9"
                Case Keys.Decimal
                    fqt.QTLS_ZL_input_str = "."
                Case Keys.A To Keys.Z, Keys.D0 To Keys.D9
                    ' Letter and digit keys pass their key code as a character, so letter keys
                    ' arrive upper case.
                    fqt.QTLS_ZL_input_str = Chr(e.KeyCode)
                ' Unlisted keys leave the form open and the returned string empty.
                Case Else
                    Exit Sub
            End Select
            ' One key closes the form, e.g. NumPad5 returns "5".
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Only changes the label text, not the form's Enabled state; the True text mentions F2 only
    ''' when the reprint permission check passes.
    ''' </summary>
    Public Sub Set_Enable(ByVal TF As Boolean)
        Select Case TF
            Case True
                If OC_Check_Ygqx("零售_重复打印小票", False, "") = False Then
                    lbreadme.Text = "交易已保存，按回车键关闭窗口"
                Else
                    lbreadme.Text = "交易已保存，按回车键关闭窗口，按 F2 可以重复打印当前单据"
                End If


            Case False
                lbreadme.Text = "正在保存交易，请稍候。。。"
        End Select
    End Sub

    ''' <summary>
    ''' Unlike the key handler, a click does not clear QTLS_ZL_input_str before closing.
    ''' </summary>
    Private Sub frmqt_zl_MouseClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseClick, Pan4.MouseClick, Pan3.MouseClick, Pan2.MouseClick, Pan5.MouseClick, txtssje.MouseClick, txtzlje.MouseClick, txtjelj.MouseClick, btnclose.Click
        If Allow_Close = False Then Exit Sub
        Me.Close()

    End Sub
End Class
