''' <summary>
''' A control that holds three strings for a document: DocBh, DocName and Docdw. Setting DocName
''' also copies the name into btn's text. Its size and layout are fixed at construction from
''' Loc_Int_UcDoc_Disp_Mode.
''' </summary>
Public Class uc_doc
  Private Bh As String = ""
  Private Mc As String = ""
  Private Dw As String = ""
  Public Property DocBh() As String
    Get
      Return Bh
    End Get
    Set(ByVal Value As String)
      Bh=Value
    End Set
  End Property
  Public Property DocName() As String
    Get
      Return Mc
    End Get
    Set(ByVal Value As String)
      Mc=Value
      ' Only this setter updates the button, so writing to Mc directly would leave the button's
      ' text unchanged.
      btn.Text = Mc
    End Set
  End Property
  Public Property Docdw() As String
    Get
      Return Dw
    End Get
    Set(ByVal Value As String)
      Dw=Value
    End Set
  End Property
  Sub New()
    ' 此调用是设计器所必需的。
    InitializeComponent()
    ' Mode 1 gives a 120x110 control with pic shown; any other value gives 100x80 with pic hidden
    ' and btn filling the control.
    Select Case Loc_Int_UcDoc_Disp_Mode
      Case 1
        Width = 120
        Height = 110
        pic.Visible = True
      Case Else
        Width = 100
        Height = 80
        pic.Visible = False
        btn.Dock = DockStyle.Fill
    End Select
  End Sub

End Class
