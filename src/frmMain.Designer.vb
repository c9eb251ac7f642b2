<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox0 = New System.Windows.Forms.GroupBox()
        Me.imgOut1 = New System.Windows.Forms.PictureBox()
        Me.imgOut4 = New System.Windows.Forms.PictureBox()
        Me.imgOut0 = New System.Windows.Forms.PictureBox()
        Me.imgIn3 = New System.Windows.Forms.PictureBox()
        Me.imgIn0 = New System.Windows.Forms.PictureBox()
        Me.imgOut3 = New System.Windows.Forms.PictureBox()
        Me.imgIn1 = New System.Windows.Forms.PictureBox()
        Me.imgIn2 = New System.Windows.Forms.PictureBox()
        Me.imgOut2 = New System.Windows.Forms.PictureBox()
        Me.txtReadDelay = New System.Windows.Forms.TextBox()
        Me.txtReadInterval = New System.Windows.Forms.TextBox()
        Me.txtSend = New System.Windows.Forms.TextBox()
        Me.txtReceive = New System.Windows.Forms.TextBox()
        Me.btTestPoint = New System.Windows.Forms.Button()
        Me.btClose = New System.Windows.Forms.Button()
        Me.btOpen = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbPorts = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btFlash = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.btTestModule = New System.Windows.Forms.Button()
        Me.btClear = New System.Windows.Forms.Button()
        Me.btQuit = New System.Windows.Forms.Button()
        Me.timer_Port = New System.Windows.Forms.Timer(Me.components)
        Me.timer_Test = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox0.SuspendLayout()
        CType(Me.imgOut1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgOut4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgOut0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgIn3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgIn0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgOut3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgIn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgIn2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgOut2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox0
        '
        Me.GroupBox0.Controls.Add(Me.imgOut1)
        Me.GroupBox0.Controls.Add(Me.imgOut4)
        Me.GroupBox0.Controls.Add(Me.imgOut0)
        Me.GroupBox0.Controls.Add(Me.imgIn3)
        Me.GroupBox0.Controls.Add(Me.imgIn0)
        Me.GroupBox0.Controls.Add(Me.imgOut3)
        Me.GroupBox0.Controls.Add(Me.imgIn1)
        Me.GroupBox0.Controls.Add(Me.imgIn2)
        Me.GroupBox0.Controls.Add(Me.imgOut2)
        Me.GroupBox0.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox0.Name = "GroupBox0"
        Me.GroupBox0.Size = New System.Drawing.Size(137, 73)
        Me.GroupBox0.TabIndex = 6
        Me.GroupBox0.TabStop = False
        Me.GroupBox0.Text = "输入/输出指示"
        '
        'imgOut1
        '
        Me.imgOut1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgOut1.Location = New System.Drawing.Point(35, 20)
        Me.imgOut1.Name = "imgOut1"
        Me.imgOut1.Size = New System.Drawing.Size(18, 18)
        Me.imgOut1.TabIndex = 4
        Me.imgOut1.TabStop = False
        '
        'imgOut4
        '
        Me.imgOut4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgOut4.Location = New System.Drawing.Point(107, 20)
        Me.imgOut4.Name = "imgOut4"
        Me.imgOut4.Size = New System.Drawing.Size(18, 18)
        Me.imgOut4.TabIndex = 4
        Me.imgOut4.TabStop = False
        '
        'imgOut0
        '
        Me.imgOut0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgOut0.Location = New System.Drawing.Point(11, 20)
        Me.imgOut0.Name = "imgOut0"
        Me.imgOut0.Size = New System.Drawing.Size(18, 18)
        Me.imgOut0.TabIndex = 4
        Me.imgOut0.TabStop = False
        '
        'imgIn3
        '
        Me.imgIn3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgIn3.Location = New System.Drawing.Point(83, 44)
        Me.imgIn3.Name = "imgIn3"
        Me.imgIn3.Size = New System.Drawing.Size(18, 18)
        Me.imgIn3.TabIndex = 4
        Me.imgIn3.TabStop = False
        '
        'imgIn0
        '
        Me.imgIn0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgIn0.Location = New System.Drawing.Point(11, 44)
        Me.imgIn0.Name = "imgIn0"
        Me.imgIn0.Size = New System.Drawing.Size(18, 18)
        Me.imgIn0.TabIndex = 4
        Me.imgIn0.TabStop = False
        '
        'imgOut3
        '
        Me.imgOut3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgOut3.Location = New System.Drawing.Point(83, 20)
        Me.imgOut3.Name = "imgOut3"
        Me.imgOut3.Size = New System.Drawing.Size(18, 18)
        Me.imgOut3.TabIndex = 4
        Me.imgOut3.TabStop = False
        '
        'imgIn1
        '
        Me.imgIn1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgIn1.Location = New System.Drawing.Point(35, 44)
        Me.imgIn1.Name = "imgIn1"
        Me.imgIn1.Size = New System.Drawing.Size(18, 18)
        Me.imgIn1.TabIndex = 4
        Me.imgIn1.TabStop = False
        '
        'imgIn2
        '
        Me.imgIn2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgIn2.Location = New System.Drawing.Point(59, 44)
        Me.imgIn2.Name = "imgIn2"
        Me.imgIn2.Size = New System.Drawing.Size(18, 18)
        Me.imgIn2.TabIndex = 4
        Me.imgIn2.TabStop = False
        '
        'imgOut2
        '
        Me.imgOut2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgOut2.Location = New System.Drawing.Point(59, 20)
        Me.imgOut2.Name = "imgOut2"
        Me.imgOut2.Size = New System.Drawing.Size(18, 18)
        Me.imgOut2.TabIndex = 4
        Me.imgOut2.TabStop = False
        '
        'txtReadDelay
        '
        Me.txtReadDelay.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtReadDelay.Location = New System.Drawing.Point(242, 51)
        Me.txtReadDelay.MaxLength = 3
        Me.txtReadDelay.Name = "txtReadDelay"
        Me.txtReadDelay.Size = New System.Drawing.Size(55, 23)
        Me.txtReadDelay.TabIndex = 20
        Me.txtReadDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtReadDelay, "50-100")
        '
        'txtReadInterval
        '
        Me.txtReadInterval.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtReadInterval.Location = New System.Drawing.Point(242, 12)
        Me.txtReadInterval.MaxLength = 4
        Me.txtReadInterval.Name = "txtReadInterval"
        Me.txtReadInterval.Size = New System.Drawing.Size(55, 23)
        Me.txtReadInterval.TabIndex = 23
        Me.txtReadInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtReadInterval, "300-1000")
        '
        'txtSend
        '
        Me.txtSend.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtSend.Location = New System.Drawing.Point(54, 152)
        Me.txtSend.Name = "txtSend"
        Me.txtSend.Size = New System.Drawing.Size(216, 23)
        Me.txtSend.TabIndex = 22
        '
        'txtReceive
        '
        Me.txtReceive.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtReceive.Location = New System.Drawing.Point(54, 123)
        Me.txtReceive.Name = "txtReceive"
        Me.txtReceive.Size = New System.Drawing.Size(216, 23)
        Me.txtReceive.TabIndex = 21
        '
        'btTestPoint
        '
        Me.btTestPoint.Enabled = False
        Me.btTestPoint.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btTestPoint.Location = New System.Drawing.Point(129, 190)
        Me.btTestPoint.Name = "btTestPoint"
        Me.btTestPoint.Size = New System.Drawing.Size(89, 25)
        Me.btTestPoint.TabIndex = 10
        Me.btTestPoint.Text = "逐点测试"
        Me.btTestPoint.UseVisualStyleBackColor = True
        '
        'btClose
        '
        Me.btClose.Enabled = False
        Me.btClose.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btClose.Location = New System.Drawing.Point(276, 91)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(55, 25)
        Me.btClose.TabIndex = 18
        Me.btClose.Text = "关闭"
        Me.btClose.UseVisualStyleBackColor = True
        '
        'btOpen
        '
        Me.btOpen.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btOpen.Location = New System.Drawing.Point(215, 92)
        Me.btOpen.Name = "btOpen"
        Me.btOpen.Size = New System.Drawing.Size(55, 25)
        Me.btOpen.TabIndex = 9
        Me.btOpen.Text = "打开"
        Me.btOpen.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(299, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 14)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "毫秒"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(177, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 14)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "接收间隔"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(299, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 14)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "毫秒"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(177, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 14)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "查询间隔"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 14)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "发送"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbPorts
        '
        Me.cmbPorts.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmbPorts.FormattingEnabled = True
        Me.cmbPorts.Location = New System.Drawing.Point(147, 94)
        Me.cmbPorts.Name = "cmbPorts"
        Me.cmbPorts.Size = New System.Drawing.Size(59, 22)
        Me.cmbPorts.TabIndex = 19
        Me.cmbPorts.Text = "COM1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 14)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "接收"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(110, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 14)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "端口"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btFlash
        '
        Me.btFlash.Enabled = False
        Me.btFlash.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btFlash.Location = New System.Drawing.Point(12, 190)
        Me.btFlash.Name = "btFlash"
        Me.btFlash.Size = New System.Drawing.Size(89, 25)
        Me.btFlash.TabIndex = 10
        Me.btFlash.Text = "绿灯闪烁"
        Me.btFlash.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 14)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "地址"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtID
        '
        Me.txtID.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtID.Location = New System.Drawing.Point(54, 93)
        Me.txtID.MaxLength = 2
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(47, 23)
        Me.txtID.TabIndex = 20
        Me.txtID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btTestModule
        '
        Me.btTestModule.Enabled = False
        Me.btTestModule.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btTestModule.Location = New System.Drawing.Point(242, 190)
        Me.btTestModule.Name = "btTestModule"
        Me.btTestModule.Size = New System.Drawing.Size(89, 25)
        Me.btTestModule.TabIndex = 10
        Me.btTestModule.Text = "模块测试"
        Me.btTestModule.UseVisualStyleBackColor = True
        '
        'btClear
        '
        Me.btClear.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btClear.Location = New System.Drawing.Point(276, 121)
        Me.btClear.Name = "btClear"
        Me.btClear.Size = New System.Drawing.Size(55, 25)
        Me.btClear.TabIndex = 9
        Me.btClear.Text = "清空"
        Me.btClear.UseVisualStyleBackColor = True
        '
        'btQuit
        '
        Me.btQuit.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btQuit.Location = New System.Drawing.Point(276, 150)
        Me.btQuit.Name = "btQuit"
        Me.btQuit.Size = New System.Drawing.Size(55, 25)
        Me.btQuit.TabIndex = 9
        Me.btQuit.Text = "退出"
        Me.btQuit.UseVisualStyleBackColor = True
        '
        'timer_Port
        '
        Me.timer_Port.Interval = 700
        '
        'timer_Test
        '
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(347, 227)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.txtReadDelay)
        Me.Controls.Add(Me.txtReadInterval)
        Me.Controls.Add(Me.txtSend)
        Me.Controls.Add(Me.txtReceive)
        Me.Controls.Add(Me.btFlash)
        Me.Controls.Add(Me.btTestModule)
        Me.Controls.Add(Me.btTestPoint)
        Me.Controls.Add(Me.btClose)
        Me.Controls.Add(Me.btQuit)
        Me.Controls.Add(Me.btClear)
        Me.Controls.Add(Me.btOpen)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbPorts)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "I-7065D 测试软件（带校验）"
        Me.GroupBox0.ResumeLayout(False)
        CType(Me.imgOut1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgOut4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgOut0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgIn3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgIn0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgOut3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgIn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgIn2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgOut2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox0 As GroupBox
    Friend WithEvents imgOut1 As PictureBox
    Friend WithEvents imgOut4 As PictureBox
    Friend WithEvents imgOut0 As PictureBox
    Friend WithEvents imgIn3 As PictureBox
    Friend WithEvents imgIn0 As PictureBox
    Friend WithEvents imgOut3 As PictureBox
    Friend WithEvents imgIn1 As PictureBox
    Friend WithEvents imgIn2 As PictureBox
    Friend WithEvents imgOut2 As PictureBox
    Friend WithEvents txtReadDelay As TextBox
    Friend WithEvents txtReadInterval As TextBox
    Friend WithEvents txtSend As TextBox
    Friend WithEvents txtReceive As TextBox
    Friend WithEvents btTestPoint As Button
    Friend WithEvents btClose As Button
    Friend WithEvents btOpen As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cmbPorts As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btFlash As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents txtID As TextBox
    Friend WithEvents btTestModule As Button
    Friend WithEvents btClear As Button
    Friend WithEvents btQuit As Button
    Friend WithEvents timer_Port As Timer
    Friend WithEvents timer_Test As Timer
    Friend WithEvents ToolTip1 As ToolTip
End Class
