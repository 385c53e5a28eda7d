' A flat button that shows a one-pixel border only while the pointer is over it. Its background
' stays transparent in the normal, hover and pressed states. The constructor fixes the look: it
' shows a resource image at the bottom left and no text. The two mouse overrides only switch the
' border on and off, then pass each event to the base class.
Imports System.Windows.Forms

Public Class UC_Btn_Down_report
  Inherits System.Windows.Forms.Button

#Region "鼠标事件"
  ''' <summary>
  ''' 进入事件
  ''' </summary>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
    ' The border is drawn only while the mouse is over the button; calling the base method still
    ' raises MouseEnter for any handlers.
    Me.FlatAppearance.BorderSize = 1
    MyBase.OnMouseEnter(e)
  End Sub
  ''' <summary>
  ''' 离开事件
  ''' </summary>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
    Me.FlatAppearance.BorderSize = 0
    MyBase.OnMouseLeave(e)
  End Sub
#End Region

  Public Sub New()
    Me.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.FlatAppearance.BorderSize = 0
    Me.FlatAppearance.MouseDownBackColor = Color.Transparent
    FlatAppearance.MouseOverBackColor = Color.Transparent
    Me.BackColor = Color.Transparent
    Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.TextAlign = System.Drawing.ContentAlignment.BottomLeft
    Me.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
    BackColor = System.Drawing.Color.Transparent
    BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    FlatStyle = System.Windows.Forms.FlatStyle.Flat
    ' The image comes from the project resources, and the empty Text means only the image is
    ' shown.
    Image = My.Resources.主窗口右边_报表
    Text = ""
    Cursor = Cursors.Hand
  End Sub

End Class
