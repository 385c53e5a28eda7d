Imports System.Windows.Forms

''' <summary>
''' 主窗口“基础资料”区的平面按钮（同 UC_Btn_Down_report）：无边框、透明底，鼠标移入时显示边框。
''' 图片与文字由各处的设计器设置。
''' </summary>
Public Class UC_Btn_Down_base
  Inherits System.Windows.Forms.Button

#Region "鼠标事件"
  ''' <summary>
  ''' Flat button with no border or background color of its own; the border shows at width 1 while
  ''' the mouse is over it and returns to 0 when it leaves.
  ''' </summary>
  Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
    Me.FlatAppearance.BorderSize = 1
    MyBase.OnMouseEnter(e)
  End Sub
  Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
    Me.FlatAppearance.BorderSize = 0
    MyBase.OnMouseLeave(e)
  End Sub
#End Region

  Public Sub New()
    Me.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.FlatAppearance.BorderSize = 0
    ' Transparent press and hover colors stop the flat style from painting a colored background on
    ' click or hover.
    Me.FlatAppearance.MouseDownBackColor = Color.Transparent
    Me.FlatAppearance.MouseOverBackColor = Color.Transparent
    Me.BackColor = Color.Transparent
    Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.TextAlign = System.Drawing.ContentAlignment.BottomLeft
    Me.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
    Cursor = Cursors.Hand
  End Sub

End Class
