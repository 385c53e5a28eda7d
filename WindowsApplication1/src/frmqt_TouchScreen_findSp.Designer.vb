<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmqt_TouchScreen_findSp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FlowLayoutPanel_inputChar = New System.Windows.Forms.FlowLayoutPanel
        Me.BtnNum1 = New System.Windows.Forms.Button
        Me.BtnNum2 = New System.Windows.Forms.Button
        Me.BtnNum3 = New System.Windows.Forms.Button
        Me.BtnNum4 = New System.Windows.Forms.Button
        Me.BtnNum5 = New System.Windows.Forms.Button
        Me.BtnNum6 = New System.Windows.Forms.Button
        Me.BtnNum7 = New System.Windows.Forms.Button
        Me.BtnNum8 = New System.Windows.Forms.Button
        Me.BtnNum9 = New System.Windows.Forms.Button
        Me.BtnNum0 = New System.Windows.Forms.Button
        Me.BtnQ = New System.Windows.Forms.Button
        Me.BtnW = New System.Windows.Forms.Button
        Me.BtnE = New System.Windows.Forms.Button
        Me.BtnR = New System.Windows.Forms.Button
        Me.BtnT = New System.Windows.Forms.Button
        Me.BtnY = New System.Windows.Forms.Button
        Me.BtnU = New System.Windows.Forms.Button
        Me.BtnI = New System.Windows.Forms.Button
        Me.BtnO = New System.Windows.Forms.Button
        Me.BtnP = New System.Windows.Forms.Button
        Me.BtnA = New System.Windows.Forms.Button
        Me.BtnS = New System.Windows.Forms.Button
        Me.BtnD = New System.Windows.Forms.Button
        Me.BtnF = New System.Windows.Forms.Button
        Me.BtnG = New System.Windows.Forms.Button
        Me.BtnH = New System.Windows.Forms.Button
        Me.BtnJ = New System.Windows.Forms.Button
        Me.BtnK = New System.Windows.Forms.Button
        Me.BtnL = New System.Windows.Forms.Button
        Me.btninput_cls = New System.Windows.Forms.Button
        Me.BtnZ = New System.Windows.Forms.Button
        Me.BtnX = New System.Windows.Forms.Button
        Me.BtnC = New System.Windows.Forms.Button
        Me.BtnV = New System.Windows.Forms.Button
        Me.BtnB = New System.Windows.Forms.Button
        Me.BtnN = New System.Windows.Forms.Button
        Me.BtnM = New System.Windows.Forms.Button
        Me.BtnNumDot = New System.Windows.Forms.Button
        Me.btninput_del = New System.Windows.Forms.Button
        Me.Btnok = New System.Windows.Forms.Button
        Me.txtcpbh = New System.Windows.Forms.TextBox
        Me.chklike = New System.Windows.Forms.CheckBox
        Me.Pantext = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.FlowLayoutPanel_inputChar.SuspendLayout()
        Me.Pantext.SuspendLayout()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel_inputChar
        '
        Me.FlowLayoutPanel_inputChar.BackColor = System.Drawing.Color.DarkGray
        Me.FlowLayoutPanel_inputChar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnNum1)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnNum2)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnNum3)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnNum4)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnNum5)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnNum6)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnNum7)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnNum8)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnNum9)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnNum0)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnQ)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnW)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnE)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnR)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnT)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnY)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnU)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnI)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnO)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnP)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnA)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnS)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnD)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnF)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnG)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnH)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnJ)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnK)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnL)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnNumDot)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnZ)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnX)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnC)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnV)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnB)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnN)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.BtnM)
        Me.FlowLayoutPanel_inputChar.Controls.Add(Me.Btnok)
        Me.FlowLayoutPanel_inputChar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel_inputChar.Location = New System.Drawing.Point(0, 55)
        Me.FlowLayoutPanel_inputChar.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel_inputChar.Name = "FlowLayoutPanel_inputChar"
        Me.FlowLayoutPanel_inputChar.Size = New System.Drawing.Size(890, 336)
        Me.FlowLayoutPanel_inputChar.TabIndex = 0
        '
        'BtnNum1
        '
        Me.BtnNum1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnNum1.Location = New System.Drawing.Point(0, 0)
        Me.BtnNum1.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnNum1.Name = "BtnNum1"
        Me.BtnNum1.Size = New System.Drawing.Size(64, 60)
        Me.BtnNum1.TabIndex = 0
        Me.BtnNum1.Text = "1"
        Me.BtnNum1.UseVisualStyleBackColor = True
        '
        'BtnNum2
        '
        Me.BtnNum2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnNum2.Location = New System.Drawing.Point(64, 0)
        Me.BtnNum2.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnNum2.Name = "BtnNum2"
        Me.BtnNum2.Size = New System.Drawing.Size(64, 60)
        Me.BtnNum2.TabIndex = 1
        Me.BtnNum2.Text = "2"
        Me.BtnNum2.UseVisualStyleBackColor = True
        '
        'BtnNum3
        '
        Me.BtnNum3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnNum3.Location = New System.Drawing.Point(128, 0)
        Me.BtnNum3.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnNum3.Name = "BtnNum3"
        Me.BtnNum3.Size = New System.Drawing.Size(64, 60)
        Me.BtnNum3.TabIndex = 2
        Me.BtnNum3.Text = "3"
        Me.BtnNum3.UseVisualStyleBackColor = True
        '
        'BtnNum4
        '
        Me.BtnNum4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnNum4.Location = New System.Drawing.Point(192, 0)
        Me.BtnNum4.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnNum4.Name = "BtnNum4"
        Me.BtnNum4.Size = New System.Drawing.Size(64, 60)
        Me.BtnNum4.TabIndex = 3
        Me.BtnNum4.Text = "4"
        Me.BtnNum4.UseVisualStyleBackColor = True
        '
        'BtnNum5
        '
        Me.BtnNum5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnNum5.Location = New System.Drawing.Point(256, 0)
        Me.BtnNum5.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnNum5.Name = "BtnNum5"
        Me.BtnNum5.Size = New System.Drawing.Size(64, 60)
        Me.BtnNum5.TabIndex = 4
        Me.BtnNum5.Text = "5"
        Me.BtnNum5.UseVisualStyleBackColor = True
        '
        'BtnNum6
        '
        Me.BtnNum6.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnNum6.Location = New System.Drawing.Point(320, 0)
        Me.BtnNum6.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnNum6.Name = "BtnNum6"
        Me.BtnNum6.Size = New System.Drawing.Size(64, 60)
        Me.BtnNum6.TabIndex = 5
        Me.BtnNum6.Text = "6"
        Me.BtnNum6.UseVisualStyleBackColor = True
        '
        'BtnNum7
        '
        Me.BtnNum7.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnNum7.Location = New System.Drawing.Point(384, 0)
        Me.BtnNum7.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnNum7.Name = "BtnNum7"
        Me.BtnNum7.Size = New System.Drawing.Size(64, 60)
        Me.BtnNum7.TabIndex = 6
        Me.BtnNum7.Text = "7"
        Me.BtnNum7.UseVisualStyleBackColor = True
        '
        'BtnNum8
        '
        Me.BtnNum8.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnNum8.Location = New System.Drawing.Point(448, 0)
        Me.BtnNum8.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnNum8.Name = "BtnNum8"
        Me.BtnNum8.Size = New System.Drawing.Size(64, 60)
        Me.BtnNum8.TabIndex = 7
        Me.BtnNum8.Text = "8"
        Me.BtnNum8.UseVisualStyleBackColor = True
        '
        'BtnNum9
        '
        Me.BtnNum9.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnNum9.Location = New System.Drawing.Point(512, 0)
        Me.BtnNum9.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnNum9.Name = "BtnNum9"
        Me.BtnNum9.Size = New System.Drawing.Size(64, 60)
        Me.BtnNum9.TabIndex = 8
        Me.BtnNum9.Text = "9"
        Me.BtnNum9.UseVisualStyleBackColor = True
        '
        'BtnNum0
        '
        Me.BtnNum0.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnNum0.Location = New System.Drawing.Point(576, 0)
        Me.BtnNum0.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnNum0.Name = "BtnNum0"
        Me.BtnNum0.Size = New System.Drawing.Size(64, 60)
        Me.BtnNum0.TabIndex = 9
        Me.BtnNum0.Text = "0"
        Me.BtnNum0.UseVisualStyleBackColor = True
        '
        'BtnQ
        '
        Me.BtnQ.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnQ.Location = New System.Drawing.Point(640, 0)
        Me.BtnQ.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnQ.Name = "BtnQ"
        Me.BtnQ.Size = New System.Drawing.Size(64, 60)
        Me.BtnQ.TabIndex = 10
        Me.BtnQ.Text = "Q"
        Me.BtnQ.UseVisualStyleBackColor = True
        '
        'BtnW
        '
        Me.BtnW.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnW.Location = New System.Drawing.Point(704, 0)
        Me.BtnW.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnW.Name = "BtnW"
        Me.BtnW.Size = New System.Drawing.Size(64, 60)
        Me.BtnW.TabIndex = 11
        Me.BtnW.Text = "W"
        Me.BtnW.UseVisualStyleBackColor = True
        '
        'BtnE
        '
        Me.BtnE.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnE.Location = New System.Drawing.Point(768, 0)
        Me.BtnE.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnE.Name = "BtnE"
        Me.BtnE.Size = New System.Drawing.Size(64, 60)
        Me.BtnE.TabIndex = 12
        Me.BtnE.Text = "E"
        Me.BtnE.UseVisualStyleBackColor = True
        '
        'BtnR
        '
        Me.BtnR.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnR.Location = New System.Drawing.Point(0, 60)
        Me.BtnR.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnR.Name = "BtnR"
        Me.BtnR.Size = New System.Drawing.Size(64, 60)
        Me.BtnR.TabIndex = 13
        Me.BtnR.Text = "R"
        Me.BtnR.UseVisualStyleBackColor = True
        '
        'BtnT
        '
        Me.BtnT.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnT.Location = New System.Drawing.Point(64, 60)
        Me.BtnT.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnT.Name = "BtnT"
        Me.BtnT.Size = New System.Drawing.Size(64, 60)
        Me.BtnT.TabIndex = 14
        Me.BtnT.Text = "T"
        Me.BtnT.UseVisualStyleBackColor = True
        '
        'BtnY
        '
        Me.BtnY.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnY.Location = New System.Drawing.Point(128, 60)
        Me.BtnY.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnY.Name = "BtnY"
        Me.BtnY.Size = New System.Drawing.Size(64, 60)
        Me.BtnY.TabIndex = 15
        Me.BtnY.Text = "Y"
        Me.BtnY.UseVisualStyleBackColor = True
        '
        'BtnU
        '
        Me.BtnU.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnU.Location = New System.Drawing.Point(192, 60)
        Me.BtnU.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnU.Name = "BtnU"
        Me.BtnU.Size = New System.Drawing.Size(64, 60)
        Me.BtnU.TabIndex = 16
        Me.BtnU.Text = "U"
        Me.BtnU.UseVisualStyleBackColor = True
        '
        'BtnI
        '
        Me.BtnI.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnI.Location = New System.Drawing.Point(256, 60)
        Me.BtnI.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnI.Name = "BtnI"
        Me.BtnI.Size = New System.Drawing.Size(64, 60)
        Me.BtnI.TabIndex = 17
        Me.BtnI.Text = "I"
        Me.BtnI.UseVisualStyleBackColor = True
        '
        'BtnO
        '
        Me.BtnO.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnO.Location = New System.Drawing.Point(320, 60)
        Me.BtnO.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnO.Name = "BtnO"
        Me.BtnO.Size = New System.Drawing.Size(64, 60)
        Me.BtnO.TabIndex = 18
        Me.BtnO.Text = "O"
        Me.BtnO.UseVisualStyleBackColor = True
        '
        'BtnP
        '
        Me.BtnP.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnP.Location = New System.Drawing.Point(384, 60)
        Me.BtnP.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnP.Name = "BtnP"
        Me.BtnP.Size = New System.Drawing.Size(64, 60)
        Me.BtnP.TabIndex = 19
        Me.BtnP.Text = "P"
        Me.BtnP.UseVisualStyleBackColor = True
        '
        'BtnA
        '
        Me.BtnA.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnA.Location = New System.Drawing.Point(448, 60)
        Me.BtnA.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnA.Name = "BtnA"
        Me.BtnA.Size = New System.Drawing.Size(64, 60)
        Me.BtnA.TabIndex = 20
        Me.BtnA.Text = "A"
        Me.BtnA.UseVisualStyleBackColor = True
        '
        'BtnS
        '
        Me.BtnS.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnS.Location = New System.Drawing.Point(512, 60)
        Me.BtnS.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnS.Name = "BtnS"
        Me.BtnS.Size = New System.Drawing.Size(64, 60)
        Me.BtnS.TabIndex = 21
        Me.BtnS.Text = "S"
        Me.BtnS.UseVisualStyleBackColor = True
        '
        'BtnD
        '
        Me.BtnD.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnD.Location = New System.Drawing.Point(576, 60)
        Me.BtnD.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnD.Name = "BtnD"
        Me.BtnD.Size = New System.Drawing.Size(64, 60)
        Me.BtnD.TabIndex = 22
        Me.BtnD.Text = "D"
        Me.BtnD.UseVisualStyleBackColor = True
        '
        'BtnF
        '
        Me.BtnF.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnF.Location = New System.Drawing.Point(640, 60)
        Me.BtnF.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnF.Name = "BtnF"
        Me.BtnF.Size = New System.Drawing.Size(64, 60)
        Me.BtnF.TabIndex = 23
        Me.BtnF.Text = "F"
        Me.BtnF.UseVisualStyleBackColor = True
        '
        'BtnG
        '
        Me.BtnG.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnG.Location = New System.Drawing.Point(704, 60)
        Me.BtnG.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnG.Name = "BtnG"
        Me.BtnG.Size = New System.Drawing.Size(64, 60)
        Me.BtnG.TabIndex = 24
        Me.BtnG.Text = "G"
        Me.BtnG.UseVisualStyleBackColor = True
        '
        'BtnH
        '
        Me.BtnH.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnH.Location = New System.Drawing.Point(768, 60)
        Me.BtnH.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnH.Name = "BtnH"
        Me.BtnH.Size = New System.Drawing.Size(64, 60)
        Me.BtnH.TabIndex = 25
        Me.BtnH.Text = "H"
        Me.BtnH.UseVisualStyleBackColor = True
        '
        'BtnJ
        '
        Me.BtnJ.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnJ.Location = New System.Drawing.Point(0, 120)
        Me.BtnJ.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnJ.Name = "BtnJ"
        Me.BtnJ.Size = New System.Drawing.Size(64, 60)
        Me.BtnJ.TabIndex = 26
        Me.BtnJ.Text = "J"
        Me.BtnJ.UseVisualStyleBackColor = True
        '
        'BtnK
        '
        Me.BtnK.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnK.Location = New System.Drawing.Point(64, 120)
        Me.BtnK.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnK.Name = "BtnK"
        Me.BtnK.Size = New System.Drawing.Size(64, 60)
        Me.BtnK.TabIndex = 27
        Me.BtnK.Text = "K"
        Me.BtnK.UseVisualStyleBackColor = True
        '
        'BtnL
        '
        Me.BtnL.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnL.Location = New System.Drawing.Point(128, 120)
        Me.BtnL.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnL.Name = "BtnL"
        Me.BtnL.Size = New System.Drawing.Size(64, 60)
        Me.BtnL.TabIndex = 28
        Me.BtnL.Text = "L"
        Me.BtnL.UseVisualStyleBackColor = True
        '
        'btninput_cls
        '
        Me.btninput_cls.Dock = System.Windows.Forms.DockStyle.Right
        Me.btninput_cls.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btninput_cls.Location = New System.Drawing.Point(695, 3)
        Me.btninput_cls.Margin = New System.Windows.Forms.Padding(0)
        Me.btninput_cls.Name = "btninput_cls"
        Me.btninput_cls.Size = New System.Drawing.Size(90, 47)
        Me.btninput_cls.TabIndex = 38
        Me.btninput_cls.Text = "清空"
        Me.btninput_cls.UseVisualStyleBackColor = True
        '
        'BtnZ
        '
        Me.BtnZ.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnZ.Location = New System.Drawing.Point(256, 120)
        Me.BtnZ.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnZ.Name = "BtnZ"
        Me.BtnZ.Size = New System.Drawing.Size(64, 60)
        Me.BtnZ.TabIndex = 29
        Me.BtnZ.Text = "Z"
        Me.BtnZ.UseVisualStyleBackColor = True
        '
        'BtnX
        '
        Me.BtnX.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnX.Location = New System.Drawing.Point(320, 120)
        Me.BtnX.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnX.Name = "BtnX"
        Me.BtnX.Size = New System.Drawing.Size(64, 60)
        Me.BtnX.TabIndex = 30
        Me.BtnX.Text = "X"
        Me.BtnX.UseVisualStyleBackColor = True
        '
        'BtnC
        '
        Me.BtnC.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnC.Location = New System.Drawing.Point(384, 120)
        Me.BtnC.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnC.Name = "BtnC"
        Me.BtnC.Size = New System.Drawing.Size(64, 60)
        Me.BtnC.TabIndex = 31
        Me.BtnC.Text = "C"
        Me.BtnC.UseVisualStyleBackColor = True
        '
        'BtnV
        '
        Me.BtnV.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnV.Location = New System.Drawing.Point(448, 120)
        Me.BtnV.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnV.Name = "BtnV"
        Me.BtnV.Size = New System.Drawing.Size(64, 60)
        Me.BtnV.TabIndex = 32
        Me.BtnV.Text = "V"
        Me.BtnV.UseVisualStyleBackColor = True
        '
        'BtnB
        '
        Me.BtnB.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnB.Location = New System.Drawing.Point(512, 120)
        Me.BtnB.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnB.Name = "BtnB"
        Me.BtnB.Size = New System.Drawing.Size(64, 60)
        Me.BtnB.TabIndex = 33
        Me.BtnB.Text = "B"
        Me.BtnB.UseVisualStyleBackColor = True
        '
        'BtnN
        '
        Me.BtnN.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnN.Location = New System.Drawing.Point(576, 120)
        Me.BtnN.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnN.Name = "BtnN"
        Me.BtnN.Size = New System.Drawing.Size(64, 60)
        Me.BtnN.TabIndex = 34
        Me.BtnN.Text = "N"
        Me.BtnN.UseVisualStyleBackColor = True
        '
        'BtnM
        '
        Me.BtnM.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnM.Location = New System.Drawing.Point(640, 120)
        Me.BtnM.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnM.Name = "BtnM"
        Me.BtnM.Size = New System.Drawing.Size(64, 60)
        Me.BtnM.TabIndex = 35
        Me.BtnM.Text = "M"
        Me.BtnM.UseVisualStyleBackColor = True
        '
        'BtnNumDot
        '
        Me.BtnNumDot.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnNumDot.Location = New System.Drawing.Point(192, 120)
        Me.BtnNumDot.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnNumDot.Name = "BtnNumDot"
        Me.BtnNumDot.Size = New System.Drawing.Size(64, 60)
        Me.BtnNumDot.TabIndex = 36
        Me.BtnNumDot.Text = "."
        Me.BtnNumDot.UseVisualStyleBackColor = True
        '
        'btninput_del
        '
        Me.btninput_del.Dock = System.Windows.Forms.DockStyle.Right
        Me.btninput_del.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btninput_del.Location = New System.Drawing.Point(599, 3)
        Me.btninput_del.Margin = New System.Windows.Forms.Padding(0)
        Me.btninput_del.Name = "btninput_del"
        Me.btninput_del.Size = New System.Drawing.Size(90, 47)
        Me.btninput_del.TabIndex = 37
        Me.btninput_del.Text = "删除"
        Me.btninput_del.UseVisualStyleBackColor = True
        '
        'Btnok
        '
        Me.Btnok.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btnok.Location = New System.Drawing.Point(0, 180)
        Me.Btnok.Margin = New System.Windows.Forms.Padding(0)
        Me.Btnok.Name = "Btnok"
        Me.Btnok.Size = New System.Drawing.Size(192, 60)
        Me.Btnok.TabIndex = 42
        Me.Btnok.Text = "关闭"
        Me.Btnok.UseVisualStyleBackColor = True
        '
        'txtcpbh
        '
        Me.txtcpbh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcpbh.Font = New System.Drawing.Font("宋体", 19.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtcpbh.Location = New System.Drawing.Point(3, 3)
        Me.txtcpbh.Name = "txtcpbh"
        Me.txtcpbh.Size = New System.Drawing.Size(596, 44)
        Me.txtcpbh.TabIndex = 1
        '
        'chklike
        '
        Me.chklike.AutoSize = True
        Me.chklike.BackColor = System.Drawing.Color.DarkGray
        Me.chklike.Checked = True
        Me.chklike.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chklike.Dock = System.Windows.Forms.DockStyle.Right
        Me.chklike.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chklike.Location = New System.Drawing.Point(785, 3)
        Me.chklike.Name = "chklike"
        Me.chklike.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.chklike.Size = New System.Drawing.Size(93, 47)
        Me.chklike.TabIndex = 40
        Me.chklike.Text = "模糊"
        Me.chklike.UseVisualStyleBackColor = False
        '
        'Pantext
        '
        Me.Pantext.BackColor = System.Drawing.Color.DarkGray
        Me.Pantext.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pantext.Controls.Add(Me.Panel1)
        Me.Pantext.Controls.Add(Me.txtcpbh)
        Me.Pantext.Controls.Add(Me.btninput_del)
        Me.Pantext.Controls.Add(Me.Panel2)
        Me.Pantext.Controls.Add(Me.btninput_cls)
        Me.Pantext.Controls.Add(Me.chklike)
        Me.Pantext.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pantext.Location = New System.Drawing.Point(0, 0)
        Me.Pantext.Name = "Pantext"
        Me.Pantext.Padding = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.Pantext.Size = New System.Drawing.Size(890, 55)
        Me.Pantext.TabIndex = 41
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(593, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(6, 47)
        Me.Panel1.TabIndex = 43
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(689, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(6, 47)
        Me.Panel2.TabIndex = 44
        '
        'frmqt_TouchScreen_findSp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(890, 391)
        Me.Controls.Add(Me.FlowLayoutPanel_inputChar)
        Me.Controls.Add(Me.Pantext)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmqt_TouchScreen_findSp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmqt_TouchScreen_findSp"
        Me.FlowLayoutPanel_inputChar.ResumeLayout(False)
        Me.Pantext.ResumeLayout(False)
        Me.Pantext.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FlowLayoutPanel_inputChar As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents BtnNum1 As System.Windows.Forms.Button
    Friend WithEvents BtnNum2 As System.Windows.Forms.Button
    Friend WithEvents BtnNum3 As System.Windows.Forms.Button
    Friend WithEvents BtnNum4 As System.Windows.Forms.Button
    Friend WithEvents BtnNum5 As System.Windows.Forms.Button
    Friend WithEvents BtnNum6 As System.Windows.Forms.Button
    Friend WithEvents BtnNum7 As System.Windows.Forms.Button
    Friend WithEvents BtnNum8 As System.Windows.Forms.Button
    Friend WithEvents BtnNum9 As System.Windows.Forms.Button
    Friend WithEvents BtnNum0 As System.Windows.Forms.Button
    Friend WithEvents BtnQ As System.Windows.Forms.Button
    Friend WithEvents BtnW As System.Windows.Forms.Button
    Friend WithEvents BtnE As System.Windows.Forms.Button
    Friend WithEvents BtnR As System.Windows.Forms.Button
    Friend WithEvents BtnT As System.Windows.Forms.Button
    Friend WithEvents BtnY As System.Windows.Forms.Button
    Friend WithEvents BtnU As System.Windows.Forms.Button
    Friend WithEvents BtnI As System.Windows.Forms.Button
    Friend WithEvents BtnO As System.Windows.Forms.Button
    Friend WithEvents BtnP As System.Windows.Forms.Button
    Friend WithEvents BtnA As System.Windows.Forms.Button
    Friend WithEvents BtnS As System.Windows.Forms.Button
    Friend WithEvents BtnD As System.Windows.Forms.Button
    Friend WithEvents BtnF As System.Windows.Forms.Button
    Friend WithEvents BtnG As System.Windows.Forms.Button
    Friend WithEvents BtnH As System.Windows.Forms.Button
    Friend WithEvents BtnJ As System.Windows.Forms.Button
    Friend WithEvents BtnK As System.Windows.Forms.Button
    Friend WithEvents BtnL As System.Windows.Forms.Button
    Friend WithEvents BtnZ As System.Windows.Forms.Button
    Friend WithEvents BtnX As System.Windows.Forms.Button
    Friend WithEvents BtnC As System.Windows.Forms.Button
    Friend WithEvents BtnV As System.Windows.Forms.Button
    Friend WithEvents BtnB As System.Windows.Forms.Button
    Friend WithEvents BtnN As System.Windows.Forms.Button
    Friend WithEvents BtnM As System.Windows.Forms.Button
    Friend WithEvents BtnNumDot As System.Windows.Forms.Button
    Friend WithEvents btninput_del As System.Windows.Forms.Button
    Friend WithEvents btninput_cls As System.Windows.Forms.Button
    Friend WithEvents Btnok As System.Windows.Forms.Button
    Friend WithEvents txtcpbh As System.Windows.Forms.TextBox
    Friend WithEvents chklike As System.Windows.Forms.CheckBox
    Friend WithEvents Pantext As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
