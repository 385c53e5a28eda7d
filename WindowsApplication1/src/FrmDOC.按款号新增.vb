Option Compare Text
''' <summary>
''' 按款号新增商品时（frmdoc_khao、frmdoc_yw_add）由调用方写入的款号、颜色、尺码和"自动生成商品编号"开关
''' （不显示在窗口上）
''' </summary>
Partial Public Class FrmDOC
    ''' <summary>
    ''' Each holder is built with the form and starts hidden, so callers can set its value before
    ''' the form is shown.
    ''' </summary>
    Friend WithEvents txtKhao As New System.Windows.Forms.TextBox With {.Name = "txtKhao", .Visible = False}
    Friend WithEvents cmbys As New System.Windows.Forms.ComboBox With {.Name = "cmbys", .Visible = False}
    Friend WithEvents cmbcm As New System.Windows.Forms.ComboBox With {.Name = "cmbcm", .Visible = False}
    ''' <summary>
    ''' A new CheckBox starts unchecked, so automatic code generation stays off unless a caller sets
    ''' Checked.
    ''' </summary>
    Friend WithEvents chkspbh_auto As New System.Windows.Forms.CheckBox With {.Name = "chkspbh_auto", .Visible = False}
End Class
