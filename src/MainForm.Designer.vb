<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.StatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Jindu1 = New System.Windows.Forms.ToolStripProgressBar
        Me.SerialPort3 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.Top1 = New System.Windows.Forms.ToolStrip
        Me.Top11 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.Top12 = New System.Windows.Forms.ToolStripButton
        Me.Top13 = New System.Windows.Forms.ToolStripButton
        Me.Top114 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.Top15 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.COLR1 = New System.Windows.Forms.ToolStripButton
        Me.COLG1 = New System.Windows.Forms.ToolStripButton
        Me.COLRG1 = New System.Windows.Forms.ToolStripButton
        Me.COLB1 = New System.Windows.Forms.ToolStripButton
        Me.COLRB1 = New System.Windows.Forms.ToolStripButton
        Me.COLGB1 = New System.Windows.Forms.ToolStripButton
        Me.COLRGB1 = New System.Windows.Forms.ToolStripButton
        Me.MeS1 = New System.Windows.Forms.MenuStrip
        Me.SetTool = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolS1 = New System.Windows.Forms.ToolStripMenuItem
        Me.X1 = New System.Windows.Forms.ToolStripMenuItem
        Me.X2 = New System.Windows.Forms.ToolStripMenuItem
        Me.X3 = New System.Windows.Forms.ToolStripMenuItem
        Me.X4 = New System.Windows.Forms.ToolStripMenuItem
        Me.X5 = New System.Windows.Forms.ToolStripMenuItem
        Me.X6 = New System.Windows.Forms.ToolStripMenuItem
        Me.X7 = New System.Windows.Forms.ToolStripMenuItem
        Me.X8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolS2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsJG1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolS3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolT = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolT1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolT2 = New System.Windows.Forms.ToolStripMenuItem
        Me.UPSend1 = New System.Windows.Forms.ToolStripMenuItem
        Me.LanguageT = New System.Windows.Forms.ToolStripMenuItem
        Me.LTOOLS0 = New System.Windows.Forms.ToolStripMenuItem
        Me.LTOOLS1 = New System.Windows.Forms.ToolStripMenuItem
        Me.LTOOLS2 = New System.Windows.Forms.ToolStripMenuItem
        Me.LTOOLS3 = New System.Windows.Forms.ToolStripMenuItem
        Me.LTOOLS4 = New System.Windows.Forms.ToolStripMenuItem
        Me.FPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ComSP1 = New System.IO.Ports.SerialPort(Me.components)
        Me.LSRTF1 = New System.Windows.Forms.RichTextBox
        Me.StatusStrip1.SuspendLayout()
        Me.Top1.SuspendLayout()
        Me.MeS1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'Timer2
        '
        Me.Timer2.Interval = 10000
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(458, 232)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 12)
        Me.Label3.TabIndex = 2
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel1, Me.Jindu1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 576)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(724, 26)
        Me.StatusStrip1.TabIndex = 14
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLabel1
        '
        Me.StatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StatusLabel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel1.Name = "StatusLabel1"
        Me.StatusLabel1.Size = New System.Drawing.Size(557, 21)
        Me.StatusLabel1.Spring = True
        Me.StatusLabel1.Text = "状态:"
        Me.StatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Jindu1
        '
        Me.Jindu1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Jindu1.Maximum = 300
        Me.Jindu1.Name = "Jindu1"
        Me.Jindu1.Size = New System.Drawing.Size(150, 20)
        '
        'Top1
        '
        Me.Top1.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Top1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Top11, Me.ToolStripSeparator8, Me.Top12, Me.Top13, Me.Top114, Me.ToolStripSeparator4, Me.Top15, Me.ToolStripSeparator1, Me.COLR1, Me.COLG1, Me.COLRG1, Me.COLB1, Me.COLRB1, Me.COLGB1, Me.COLRGB1})
        Me.Top1.Location = New System.Drawing.Point(0, 24)
        Me.Top1.Name = "Top1"
        Me.Top1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.Top1.Size = New System.Drawing.Size(724, 39)
        Me.Top1.TabIndex = 25
        Me.Top1.Text = "ToolStrip1"
        '
        'Top11
        '
        Me.Top11.Image = CType(resources.GetObject("Top11.Image"), System.Drawing.Image)
        Me.Top11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Top11.Name = "Top11"
        Me.Top11.Size = New System.Drawing.Size(81, 36)
        Me.Top11.Text = "查找LED屏"
        Me.Top11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.AutoSize = False
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(10, 38)
        '
        'Top12
        '
        Me.Top12.AutoSize = False
        Me.Top12.Image = CType(resources.GetObject("Top12.Image"), System.Drawing.Image)
        Me.Top12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Top12.Name = "Top12"
        Me.Top12.Size = New System.Drawing.Size(45, 35)
        Me.Top12.Text = "回读"
        Me.Top12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Top13
        '
        Me.Top13.AutoSize = False
        Me.Top13.Image = CType(resources.GetObject("Top13.Image"), System.Drawing.Image)
        Me.Top13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Top13.Name = "Top13"
        Me.Top13.Size = New System.Drawing.Size(45, 35)
        Me.Top13.Text = "发送"
        Me.Top13.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Top114
        '
        Me.Top114.AutoSize = False
        Me.Top114.Image = CType(resources.GetObject("Top114.Image"), System.Drawing.Image)
        Me.Top114.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Top114.Name = "Top114"
        Me.Top114.Size = New System.Drawing.Size(45, 35)
        Me.Top114.Text = "U盘"
        Me.Top114.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Top114.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.AutoSize = False
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(10, 38)
        '
        'Top15
        '
        Me.Top15.AutoSize = False
        Me.Top15.Image = CType(resources.GetObject("Top15.Image"), System.Drawing.Image)
        Me.Top15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Top15.Name = "Top15"
        Me.Top15.Size = New System.Drawing.Size(45, 35)
        Me.Top15.Text = "退出"
        Me.Top15.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'COLR1
        '
        Me.COLR1.AutoSize = False
        Me.COLR1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.COLR1.Image = CType(resources.GetObject("COLR1.Image"), System.Drawing.Image)
        Me.COLR1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.COLR1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.COLR1.Name = "COLR1"
        Me.COLR1.Size = New System.Drawing.Size(35, 35)
        Me.COLR1.Text = "Red"
        Me.COLR1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'COLG1
        '
        Me.COLG1.AutoSize = False
        Me.COLG1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.COLG1.Image = CType(resources.GetObject("COLG1.Image"), System.Drawing.Image)
        Me.COLG1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.COLG1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.COLG1.Name = "COLG1"
        Me.COLG1.Size = New System.Drawing.Size(35, 35)
        Me.COLG1.Text = "Green"
        Me.COLG1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'COLRG1
        '
        Me.COLRG1.AutoSize = False
        Me.COLRG1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.COLRG1.Image = CType(resources.GetObject("COLRG1.Image"), System.Drawing.Image)
        Me.COLRG1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.COLRG1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.COLRG1.Name = "COLRG1"
        Me.COLRG1.Size = New System.Drawing.Size(35, 35)
        Me.COLRG1.Text = "Yellow"
        Me.COLRG1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'COLB1
        '
        Me.COLB1.AutoSize = False
        Me.COLB1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.COLB1.Image = CType(resources.GetObject("COLB1.Image"), System.Drawing.Image)
        Me.COLB1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.COLB1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.COLB1.Name = "COLB1"
        Me.COLB1.Size = New System.Drawing.Size(35, 35)
        Me.COLB1.Text = "Blue"
        Me.COLB1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'COLRB1
        '
        Me.COLRB1.AutoSize = False
        Me.COLRB1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.COLRB1.Image = CType(resources.GetObject("COLRB1.Image"), System.Drawing.Image)
        Me.COLRB1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.COLRB1.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.COLRB1.Name = "COLRB1"
        Me.COLRB1.Size = New System.Drawing.Size(35, 35)
        Me.COLRB1.Text = "Pink"
        Me.COLRB1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'COLGB1
        '
        Me.COLGB1.AutoSize = False
        Me.COLGB1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.COLGB1.Image = CType(resources.GetObject("COLGB1.Image"), System.Drawing.Image)
        Me.COLGB1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.COLGB1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.COLGB1.Name = "COLGB1"
        Me.COLGB1.Size = New System.Drawing.Size(35, 35)
        Me.COLGB1.Text = "Cyan"
        Me.COLGB1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'COLRGB1
        '
        Me.COLRGB1.AutoSize = False
        Me.COLRGB1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.COLRGB1.Image = CType(resources.GetObject("COLRGB1.Image"), System.Drawing.Image)
        Me.COLRGB1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.COLRGB1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.COLRGB1.Name = "COLRGB1"
        Me.COLRGB1.Size = New System.Drawing.Size(35, 35)
        Me.COLRGB1.Text = "White"
        Me.COLRGB1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'MeS1
        '
        Me.MeS1.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeS1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetTool, Me.ToolT, Me.LanguageT})
        Me.MeS1.Location = New System.Drawing.Point(0, 0)
        Me.MeS1.Name = "MeS1"
        Me.MeS1.Size = New System.Drawing.Size(724, 24)
        Me.MeS1.TabIndex = 24
        Me.MeS1.Text = "MenuStrip1"
        '
        'SetTool
        '
        Me.SetTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolS1, Me.ToolStripSeparator10, Me.ToolS2, Me.ToolsJG1, Me.ToolS3})
        Me.SetTool.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetTool.Name = "SetTool"
        Me.SetTool.Size = New System.Drawing.Size(67, 20)
        Me.SetTool.Text = "设置(&S)"
        '
        'ToolS1
        '
        Me.ToolS1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.X1, Me.X2, Me.X3, Me.X4, Me.X5, Me.X6, Me.X7, Me.X8})
        Me.ToolS1.Image = CType(resources.GetObject("ToolS1.Image"), System.Drawing.Image)
        Me.ToolS1.Name = "ToolS1"
        Me.ToolS1.Size = New System.Drawing.Size(152, 22)
        Me.ToolS1.Text = "设置组数"
        '
        'X1
        '
        Me.X1.Name = "X1"
        Me.X1.Size = New System.Drawing.Size(98, 22)
        Me.X1.Text = "1组"
        '
        'X2
        '
        Me.X2.Name = "X2"
        Me.X2.Size = New System.Drawing.Size(98, 22)
        Me.X2.Text = "2组"
        '
        'X3
        '
        Me.X3.Name = "X3"
        Me.X3.Size = New System.Drawing.Size(98, 22)
        Me.X3.Text = "3组"
        '
        'X4
        '
        Me.X4.Name = "X4"
        Me.X4.Size = New System.Drawing.Size(98, 22)
        Me.X4.Text = "4组"
        '
        'X5
        '
        Me.X5.Name = "X5"
        Me.X5.Size = New System.Drawing.Size(98, 22)
        Me.X5.Text = "5组"
        '
        'X6
        '
        Me.X6.Name = "X6"
        Me.X6.Size = New System.Drawing.Size(98, 22)
        Me.X6.Text = "6组"
        '
        'X7
        '
        Me.X7.Name = "X7"
        Me.X7.Size = New System.Drawing.Size(98, 22)
        Me.X7.Text = "7组"
        '
        'X8
        '
        Me.X8.Name = "X8"
        Me.X8.Size = New System.Drawing.Size(98, 22)
        Me.X8.Text = "8组"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(149, 6)
        '
        'ToolS2
        '
        Me.ToolS2.Image = CType(resources.GetObject("ToolS2.Image"), System.Drawing.Image)
        Me.ToolS2.Name = "ToolS2"
        Me.ToolS2.Size = New System.Drawing.Size(152, 22)
        Me.ToolS2.Text = "亮度设置(&C)"
        '
        'ToolsJG1
        '
        Me.ToolsJG1.Name = "ToolsJG1"
        Me.ToolsJG1.Size = New System.Drawing.Size(149, 6)
        '
        'ToolS3
        '
        Me.ToolS3.Image = CType(resources.GetObject("ToolS3.Image"), System.Drawing.Image)
        Me.ToolS3.Name = "ToolS3"
        Me.ToolS3.Size = New System.Drawing.Size(152, 22)
        Me.ToolS3.Text = "硬件设置(&L)"
        '
        'ToolT
        '
        Me.ToolT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolT1, Me.ToolStripSeparator5, Me.ToolT2, Me.UPSend1})
        Me.ToolT.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolT.Name = "ToolT"
        Me.ToolT.Size = New System.Drawing.Size(67, 20)
        Me.ToolT.Text = "工具(&T)"
        '
        'ToolT1
        '
        Me.ToolT1.Image = CType(resources.GetObject("ToolT1.Image"), System.Drawing.Image)
        Me.ToolT1.Name = "ToolT1"
        Me.ToolT1.Size = New System.Drawing.Size(173, 22)
        Me.ToolT1.Text = "回读屏数据..(&S)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(170, 6)
        '
        'ToolT2
        '
        Me.ToolT2.Image = CType(resources.GetObject("ToolT2.Image"), System.Drawing.Image)
        Me.ToolT2.Name = "ToolT2"
        Me.ToolT2.Size = New System.Drawing.Size(173, 22)
        Me.ToolT2.Text = "发送屏数据(&D)"
        '
        'UPSend1
        '
        Me.UPSend1.Image = CType(resources.GetObject("UPSend1.Image"), System.Drawing.Image)
        Me.UPSend1.Name = "UPSend1"
        Me.UPSend1.Size = New System.Drawing.Size(173, 22)
        Me.UPSend1.Text = "U盘发送"
        Me.UPSend1.Visible = False
        '
        'LanguageT
        '
        Me.LanguageT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LTOOLS0, Me.LTOOLS1, Me.LTOOLS2, Me.LTOOLS3, Me.LTOOLS4})
        Me.LanguageT.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LanguageT.Name = "LanguageT"
        Me.LanguageT.Size = New System.Drawing.Size(66, 20)
        Me.LanguageT.Text = "语言(&L)"
        '
        'LTOOLS0
        '
        Me.LTOOLS0.Name = "LTOOLS0"
        Me.LTOOLS0.Size = New System.Drawing.Size(160, 22)
        Me.LTOOLS0.Text = "自动选择(&A)"
        '
        'LTOOLS1
        '
        Me.LTOOLS1.Name = "LTOOLS1"
        Me.LTOOLS1.Size = New System.Drawing.Size(160, 22)
        Me.LTOOLS1.Text = "英文(&English)"
        '
        'LTOOLS2
        '
        Me.LTOOLS2.Name = "LTOOLS2"
        Me.LTOOLS2.Size = New System.Drawing.Size(160, 22)
        Me.LTOOLS2.Text = "简体中文(&C)"
        '
        'LTOOLS3
        '
        Me.LTOOLS3.Name = "LTOOLS3"
        Me.LTOOLS3.Size = New System.Drawing.Size(160, 22)
        Me.LTOOLS3.Text = "繁体中文(&T)"
        '
        'LTOOLS4
        '
        Me.LTOOLS4.Name = "LTOOLS4"
        Me.LTOOLS4.Size = New System.Drawing.Size(160, 22)
        Me.LTOOLS4.Text = "Korean"
        Me.LTOOLS4.Visible = False
        '
        'FPanel1
        '
        Me.FPanel1.AutoScroll = True
        Me.FPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FPanel1.Location = New System.Drawing.Point(8, 103)
        Me.FPanel1.Name = "FPanel1"
        Me.FPanel1.Size = New System.Drawing.Size(704, 465)
        Me.FPanel1.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 14)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "编号"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(61, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 14)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "标志区"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(197, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 14)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "预览区"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(372, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 14)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "数据区"
        '
        'LSRTF1
        '
        Me.LSRTF1.Location = New System.Drawing.Point(523, 75)
        Me.LSRTF1.Name = "LSRTF1"
        Me.LSRTF1.Size = New System.Drawing.Size(41, 22)
        Me.LSRTF1.TabIndex = 33
        Me.LSRTF1.Text = ""
        Me.LSRTF1.Visible = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(724, 602)
        Me.Controls.Add(Me.LSRTF1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FPanel1)
        Me.Controls.Add(Me.Top1)
        Me.Controls.Add(Me.MeS1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.Text = "8888"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Top1.ResumeLayout(False)
        Me.Top1.PerformLayout()
        Me.MeS1.ResumeLayout(False)
        Me.MeS1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SerialPort3 As System.IO.Ports.SerialPort
    Friend WithEvents SerialPort2 As System.IO.Ports.SerialPort
    Friend WithEvents Top1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Top11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Top12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Top13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Top114 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Top15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MeS1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SetTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolS1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolS2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsJG1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolS3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolT1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolT2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UPSend1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguageT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LTOOLS0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LTOOLS1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LTOOLS2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LTOOLS3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LTOOLS4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents X5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComSP1 As System.IO.Ports.SerialPort
    Friend WithEvents Jindu1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents COLR1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents COLG1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents COLRG1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents COLB1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents COLRB1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents COLGB1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents COLRGB1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LSRTF1 As System.Windows.Forms.RichTextBox
End Class
