<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Tab = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.wb1 = New Gecko.GeckoWebBrowser
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label14 = New System.Windows.Forms.Label
        Me.wb2 = New Gecko.GeckoWebBrowser
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.rb = New System.Windows.Forms.RichTextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.wb3 = New Gecko.GeckoWebBrowser
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.wb4 = New Gecko.GeckoWebBrowser
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.rb1 = New System.Windows.Forms.RichTextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.tb2 = New System.Windows.Forms.GroupBox
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button37 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button36 = New System.Windows.Forms.Button
        Me.Button29 = New System.Windows.Forms.Button
        Me.Button30 = New System.Windows.Forms.Button
        Me.cb8 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cb2 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.Button22 = New System.Windows.Forms.Button
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Button25 = New System.Windows.Forms.Button
        Me.Button26 = New System.Windows.Forms.Button
        Me.ListBox3 = New System.Windows.Forms.ListBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Button24 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.CB = New System.Windows.Forms.ComboBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.tb2.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 47)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Tab)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1119, 735)
        Me.SplitContainer1.SplitterDistance = 769
        Me.SplitContainer1.TabIndex = 1
        '
        'Tab
        '
        Me.Tab.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tab.Controls.Add(Me.TabPage1)
        Me.Tab.Controls.Add(Me.TabPage2)
        Me.Tab.Controls.Add(Me.TabPage6)
        Me.Tab.Controls.Add(Me.TabPage3)
        Me.Tab.Controls.Add(Me.TabPage4)
        Me.Tab.Controls.Add(Me.TabPage12)
        Me.Tab.Location = New System.Drawing.Point(3, 3)
        Me.Tab.Multiline = True
        Me.Tab.Name = "Tab"
        Me.Tab.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Tab.RightToLeftLayout = True
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(761, 727)
        Me.Tab.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.wb1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(753, 701)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "产品目录"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'wb1
        '
        Me.wb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb1.FrameEventsPropagateToMainWindow = False
        Me.wb1.Location = New System.Drawing.Point(3, 3)
        Me.wb1.Name = "wb1"
        Me.wb1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.wb1.Size = New System.Drawing.Size(747, 695)
        Me.wb1.TabIndex = 0
        Me.wb1.UseHttpActivityObserver = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.wb2)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(753, 701)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "产品详情"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(317, 341)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(118, 18)
        Me.Label14.TabIndex = 96
        '
        'wb2
        '
        Me.wb2.AllowDrop = True
        Me.wb2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb2.FrameEventsPropagateToMainWindow = False
        Me.wb2.Location = New System.Drawing.Point(3, 3)
        Me.wb2.Name = "wb2"
        Me.wb2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.wb2.Size = New System.Drawing.Size(747, 695)
        Me.wb2.TabIndex = 0
        Me.wb2.UseHttpActivityObserver = False
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.rb)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(753, 701)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "详情图"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'rb
        '
        Me.rb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rb.Location = New System.Drawing.Point(3, 3)
        Me.rb.Name = "rb"
        Me.rb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rb.Size = New System.Drawing.Size(747, 695)
        Me.rb.TabIndex = 82
        Me.rb.Text = ""
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.wb3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(753, 701)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "相  册"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'wb3
        '
        Me.wb3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb3.FrameEventsPropagateToMainWindow = False
        Me.wb3.Location = New System.Drawing.Point(3, 3)
        Me.wb3.Name = "wb3"
        Me.wb3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.wb3.Size = New System.Drawing.Size(747, 695)
        Me.wb3.TabIndex = 0
        Me.wb3.UseHttpActivityObserver = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.wb4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(753, 701)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "商品发布"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'wb4
        '
        Me.wb4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb4.FrameEventsPropagateToMainWindow = False
        Me.wb4.Location = New System.Drawing.Point(3, 3)
        Me.wb4.Name = "wb4"
        Me.wb4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.wb4.Size = New System.Drawing.Size(747, 695)
        Me.wb4.TabIndex = 0
        Me.wb4.UseHttpActivityObserver = False
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.rb1)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(753, 701)
        Me.TabPage12.TabIndex = 6
        Me.TabPage12.Text = "辅助"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'rb1
        '
        Me.rb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rb1.Location = New System.Drawing.Point(3, 3)
        Me.rb1.Name = "rb1"
        Me.rb1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rb1.Size = New System.Drawing.Size(747, 695)
        Me.rb1.TabIndex = 0
        Me.rb1.Text = ""
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(344, 733)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.tb2)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(336, 707)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Text = "宝贝下载"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'tb2
        '
        Me.tb2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tb2.Controls.Add(Me.FlowLayoutPanel2)
        Me.tb2.Controls.Add(Me.cb8)
        Me.tb2.Controls.Add(Me.Label9)
        Me.tb2.Controls.Add(Me.cb2)
        Me.tb2.Controls.Add(Me.Label6)
        Me.tb2.Location = New System.Drawing.Point(-1, -3)
        Me.tb2.Name = "tb2"
        Me.tb2.Size = New System.Drawing.Size(338, 712)
        Me.tb2.TabIndex = 1
        Me.tb2.TabStop = False
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel2.AutoScroll = True
        Me.FlowLayoutPanel2.Controls.Add(Me.Button16)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button2)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button37)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button1)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button5)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button36)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button29)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button30)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(6, 91)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(326, 603)
        Me.FlowLayoutPanel2.TabIndex = 84
        '
        'Button16
        '
        Me.Button16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button16.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button16.Location = New System.Drawing.Point(3, 3)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(316, 31)
        Me.Button16.TabIndex = 82
        Me.Button16.Text = "天猫搜索"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button2.Location = New System.Drawing.Point(3, 40)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(316, 31)
        Me.Button2.TabIndex = 71
        Me.Button2.Text = "下载图片(支持天猫，京东，阿里巴巴 分类精确下载)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button37.Location = New System.Drawing.Point(3, 77)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(316, 31)
        Me.Button37.TabIndex = 94
        Me.Button37.Text = "万能下载"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.Location = New System.Drawing.Point(3, 114)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(316, 31)
        Me.Button1.TabIndex = 70
        Me.Button1.Text = "打开目录"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button5.Location = New System.Drawing.Point(3, 151)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(316, 31)
        Me.Button5.TabIndex = 76
        Me.Button5.Text = "复制目录"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button36.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button36.Location = New System.Drawing.Point(3, 188)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(316, 31)
        Me.Button36.TabIndex = 83
        Me.Button36.Text = "复制详情图"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button29.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button29.Location = New System.Drawing.Point(3, 225)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(316, 31)
        Me.Button29.TabIndex = 95
        Me.Button29.Text = "分期乐商品提取"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button30.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button30.Location = New System.Drawing.Point(3, 262)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(316, 31)
        Me.Button30.TabIndex = 96
        Me.Button30.Text = "采集产品列表"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'cb8
        '
        Me.cb8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cb8.FormattingEnabled = True
        Me.cb8.Location = New System.Drawing.Point(74, 25)
        Me.cb8.Name = "cb8"
        Me.cb8.Size = New System.Drawing.Size(247, 20)
        Me.cb8.TabIndex = 73
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 72
        Me.Label9.Text = "品    牌："
        '
        'cb2
        '
        Me.cb2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cb2.FormattingEnabled = True
        Me.cb2.Location = New System.Drawing.Point(74, 65)
        Me.cb2.Name = "cb2"
        Me.cb2.Size = New System.Drawing.Size(247, 20)
        Me.cb2.TabIndex = 62
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 60
        Me.Label6.Text = "商品货号："
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Button22)
        Me.TabPage9.Controls.Add(Me.ListBox2)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(336, 707)
        Me.TabPage9.TabIndex = 2
        Me.TabPage9.Text = "品牌管理"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button22.Location = New System.Drawing.Point(0, 673)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(330, 28)
        Me.Button22.TabIndex = 1
        Me.Button22.Text = "添加"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'ListBox2
        '
        Me.ListBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(3, 3)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(330, 664)
        Me.ListBox2.TabIndex = 0
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.GroupBox10)
        Me.TabPage11.Controls.Add(Me.GroupBox9)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(336, 707)
        Me.TabPage11.TabIndex = 4
        Me.TabPage11.Text = "货号管理"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox10.Controls.Add(Me.Button25)
        Me.GroupBox10.Controls.Add(Me.Button26)
        Me.GroupBox10.Controls.Add(Me.ListBox3)
        Me.GroupBox10.Location = New System.Drawing.Point(9, 441)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(324, 259)
        Me.GroupBox10.TabIndex = 7
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "已上传的货号"
        '
        'Button25
        '
        Me.Button25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button25.Location = New System.Drawing.Point(169, 220)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(149, 33)
        Me.Button25.TabIndex = 7
        Me.Button25.Text = "更新"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button26.Location = New System.Drawing.Point(6, 220)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(149, 33)
        Me.Button26.TabIndex = 6
        Me.Button26.Text = "货号管理"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'ListBox3
        '
        Me.ListBox3.AllowDrop = True
        Me.ListBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 12
        Me.ListBox3.Location = New System.Drawing.Point(6, 20)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(312, 196)
        Me.ListBox3.TabIndex = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Button24)
        Me.GroupBox9.Controls.Add(Me.Button23)
        Me.GroupBox9.Controls.Add(Me.ListBox1)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(324, 429)
        Me.GroupBox9.TabIndex = 6
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "待上传的货号"
        '
        'Button24
        '
        Me.Button24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button24.Location = New System.Drawing.Point(169, 390)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(149, 33)
        Me.Button24.TabIndex = 5
        Me.Button24.Text = "更新"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button23.Location = New System.Drawing.Point(6, 390)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(152, 33)
        Me.Button23.TabIndex = 2
        Me.Button23.Text = "货号管理"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.AllowDrop = True
        Me.ListBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(6, 20)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(312, 364)
        Me.ListBox1.TabIndex = 0
        '
        'TabPage10
        '
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(336, 707)
        Me.TabPage10.TabIndex = 3
        Me.TabPage10.Text = "实用工具"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(1066, 18)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox8.TabIndex = 73
        Me.CheckBox8.Text = "置顶"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CB
        '
        Me.CB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CB.FormattingEnabled = True
        Me.CB.Location = New System.Drawing.Point(227, 12)
        Me.CB.Name = "CB"
        Me.CB.Size = New System.Drawing.Size(505, 29)
        Me.CB.TabIndex = 16
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button7.AutoEllipsis = True
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(738, 10)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(28, 31)
        Me.Button7.TabIndex = 15
        Me.Button7.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Button10)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button11)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button12)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button13)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button14)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button15)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(2, 7)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(224, 34)
        Me.FlowLayoutPanel1.TabIndex = 14
        '
        'Button10
        '
        Me.Button10.AutoEllipsis = True
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.Location = New System.Drawing.Point(3, 3)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(31, 31)
        Me.Button10.TabIndex = 0
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.AutoEllipsis = True
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.Location = New System.Drawing.Point(40, 3)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(31, 31)
        Me.Button11.TabIndex = 1
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.AutoEllipsis = True
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.Location = New System.Drawing.Point(77, 3)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(31, 31)
        Me.Button12.TabIndex = 2
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.AutoEllipsis = True
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Image = CType(resources.GetObject("Button13.Image"), System.Drawing.Image)
        Me.Button13.Location = New System.Drawing.Point(114, 3)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(31, 31)
        Me.Button13.TabIndex = 3
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.AutoEllipsis = True
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Image = CType(resources.GetObject("Button14.Image"), System.Drawing.Image)
        Me.Button14.Location = New System.Drawing.Point(151, 3)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(31, 31)
        Me.Button14.TabIndex = 4
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.AutoEllipsis = True
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Image = CType(resources.GetObject("Button15.Image"), System.Drawing.Image)
        Me.Button15.Location = New System.Drawing.Point(188, 3)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(31, 31)
        Me.Button15.TabIndex = 5
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Location = New System.Drawing.Point(772, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(347, 31)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "下图能手V1.1.2.5测试版"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 760)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StatusStrip1.Size = New System.Drawing.Size(1119, 22)
        Me.StatusStrip1.TabIndex = 74
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(327, 17)
        Me.ToolStripStatusLabel1.Text = "欢迎使用下图能手。作者：示例作者  QQ：123456789"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Maximum = 50000
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(500, 16)
        Me.ToolStripProgressBar1.Step = 1
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1119, 782)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.CB)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.CheckBox8)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Label13)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "下图能手V1.1.2.5测试版    作者：示例作者  QQ：123456789  "
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Tab.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.tb2.ResumeLayout(False)
        Me.tb2.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents CB As System.Windows.Forms.ComboBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents wb1 As Gecko.GeckoWebBrowser
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents wb2 As Gecko.GeckoWebBrowser
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents rb As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents wb3 As Gecko.GeckoWebBrowser
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents wb4 As Gecko.GeckoWebBrowser
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents rb1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents tb2 As System.Windows.Forms.GroupBox
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents cb8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cb2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar

End Class
