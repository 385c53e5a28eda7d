' A flat, transparent button with a hand cursor whose border appears only while the pointer is
' over it. The mouse overrides set the border to 1 or 0 and then call the base handlers.
Imports System.Windows.Forms

Public Class Uc_Btn_Mid
  Inherits System.Windows.Forms.Button
#Region "鼠标事件"
  ''' <summary>
  ''' 进入事件
  ''' </summary>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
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
    ' The FlatAppearance settings below only take effect when FlatStyle is Flat.
    Me.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.FlatAppearance.BorderSize = 0
    Me.FlatAppearance.MouseDownBackColor = Color.Transparent
    FlatAppearance.MouseOverBackColor = Color.Transparent

    Me.BackColor = Color.Transparent
    Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.Cursor = Cursors.Hand
  End Sub

End Class
