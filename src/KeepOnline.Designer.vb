<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KeepOnline
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KeepOnline))
        Me.GroupBox1_target = New System.Windows.Forms.GroupBox()
        Me.RadioButton2_url = New System.Windows.Forms.RadioButton()
        Me.RadioButton1_ping = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LinkLabel1_paste = New System.Windows.Forms.LinkLabel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBox_useproxy = New System.Windows.Forms.CheckBox()
        Me.CheckBox1_startup = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.TextBox_proxy_port = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TextBox2_proxy_ipaddress = New System.Windows.Forms.TextBox()
        Me.CheckBox_keeplog = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1_start = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2_stop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.TextBox_timer = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTextBox1_timeout = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox3_proxy = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TextBox4_proxy_domain = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TextBox3_password = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBox_username = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyAllToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox_pingbuffer = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1_target.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox3_proxy.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1_target
        '
        Me.GroupBox1_target.Controls.Add(Me.Label2)
        Me.GroupBox1_target.Controls.Add(Me.TextBox_pingbuffer)
        Me.GroupBox1_target.Controls.Add(Me.RadioButton2_url)
        Me.GroupBox1_target.Controls.Add(Me.RadioButton1_ping)
        Me.GroupBox1_target.Controls.Add(Me.Label1)
        Me.GroupBox1_target.Controls.Add(Me.LinkLabel1_paste)
        Me.GroupBox1_target.Controls.Add(Me.TextBox1)
        Me.GroupBox1_target.Location = New System.Drawing.Point(6, 34)
        Me.GroupBox1_target.Name = "GroupBox1_target"
        Me.GroupBox1_target.Size = New System.Drawing.Size(717, 103)
        Me.GroupBox1_target.TabIndex = 0
        Me.GroupBox1_target.TabStop = False
        Me.GroupBox1_target.Text = "Target ( IP address / Url )"
        '
        'RadioButton2_url
        '
        Me.RadioButton2_url.AutoSize = True
        Me.RadioButton2_url.Location = New System.Drawing.Point(59, 70)
        Me.RadioButton2_url.Name = "RadioButton2_url"
        Me.RadioButton2_url.Size = New System.Drawing.Size(70, 17)
        Me.RadioButton2_url.TabIndex = 4
        Me.RadioButton2_url.Text = "Web Surf"
        Me.RadioButton2_url.UseVisualStyleBackColor = True
        '
        'RadioButton1_ping
        '
        Me.RadioButton1_ping.AutoSize = True
        Me.RadioButton1_ping.Checked = True
        Me.RadioButton1_ping.Location = New System.Drawing.Point(59, 47)
        Me.RadioButton1_ping.Name = "RadioButton1_ping"
        Me.RadioButton1_ping.Size = New System.Drawing.Size(46, 17)
        Me.RadioButton1_ping.TabIndex = 3
        Me.RadioButton1_ping.TabStop = True
        Me.RadioButton1_ping.Text = "Ping"
        Me.RadioButton1_ping.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(170, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(175, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Note : URL have to start with www."
        '
        'LinkLabel1_paste
        '
        Me.LinkLabel1_paste.AutoSize = True
        Me.LinkLabel1_paste.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel1_paste.ImageIndex = 0
        Me.LinkLabel1_paste.ImageList = Me.ImageList1
        Me.LinkLabel1_paste.LinkArea = New System.Windows.Forms.LinkArea(5, 9)
        Me.LinkLabel1_paste.Location = New System.Drawing.Point(6, 47)
        Me.LinkLabel1_paste.Name = "LinkLabel1_paste"
        Me.LinkLabel1_paste.Size = New System.Drawing.Size(47, 17)
        Me.LinkLabel1_paste.TabIndex = 1
        Me.LinkLabel1_paste.TabStop = True
        Me.LinkLabel1_paste.Text = "     paste"
        Me.ToolTip1.SetToolTip(Me.LinkLabel1_paste, "paste from clipboard")
        Me.LinkLabel1_paste.UseCompatibleTextRendering = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "clipboard_text.png")
        Me.ImageList1.Images.SetKeyName(1, "stop.png")
        Me.ImageList1.Images.SetKeyName(2, "target.png")
        '
        'TextBox1
        '
        Me.TextBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TextBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(6, 19)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(705, 23)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "www.google.com"
        '
        'CheckBox_useproxy
        '
        Me.CheckBox_useproxy.AutoSize = True
        Me.CheckBox_useproxy.Location = New System.Drawing.Point(9, 19)
        Me.CheckBox_useproxy.Name = "CheckBox_useproxy"
        Me.CheckBox_useproxy.Size = New System.Drawing.Size(87, 17)
        Me.CheckBox_useproxy.TabIndex = 0
        Me.CheckBox_useproxy.Text = "Enable proxy"
        Me.ToolTip1.SetToolTip(Me.CheckBox_useproxy, "use proxy connect to internet")
        Me.CheckBox_useproxy.UseVisualStyleBackColor = True
        '
        'CheckBox1_startup
        '
        Me.CheckBox1_startup.AutoSize = True
        Me.CheckBox1_startup.Location = New System.Drawing.Point(629, 7)
        Me.CheckBox1_startup.Name = "CheckBox1_startup"
        Me.CheckBox1_startup.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox1_startup.TabIndex = 1
        Me.CheckBox1_startup.Text = "Load on logon"
        Me.ToolTip1.SetToolTip(Me.CheckBox1_startup, "load after user log on")
        Me.CheckBox1_startup.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.TextBox_proxy_port)
        Me.GroupBox8.Location = New System.Drawing.Point(167, 19)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(169, 46)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "port"
        Me.ToolTip1.SetToolTip(Me.GroupBox8, "proxy port")
        '
        'TextBox_proxy_port
        '
        Me.TextBox_proxy_port.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_proxy_port.Location = New System.Drawing.Point(3, 16)
        Me.TextBox_proxy_port.Name = "TextBox_proxy_port"
        Me.TextBox_proxy_port.Size = New System.Drawing.Size(163, 20)
        Me.TextBox_proxy_port.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TextBox2_proxy_ipaddress)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(152, 46)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "ip address"
        Me.ToolTip1.SetToolTip(Me.GroupBox7, "proxy ip address")
        '
        'TextBox2_proxy_ipaddress
        '
        Me.TextBox2_proxy_ipaddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2_proxy_ipaddress.Location = New System.Drawing.Point(3, 16)
        Me.TextBox2_proxy_ipaddress.Name = "TextBox2_proxy_ipaddress"
        Me.TextBox2_proxy_ipaddress.Size = New System.Drawing.Size(146, 20)
        Me.TextBox2_proxy_ipaddress.TabIndex = 0
        '
        'CheckBox_keeplog
        '
        Me.CheckBox_keeplog.AutoSize = True
        Me.CheckBox_keeplog.Location = New System.Drawing.Point(551, 7)
        Me.CheckBox_keeplog.Name = "CheckBox_keeplog"
        Me.CheckBox_keeplog.Size = New System.Drawing.Size(72, 17)
        Me.CheckBox_keeplog.TabIndex = 2
        Me.CheckBox_keeplog.Text = "Keep Log"
        Me.ToolTip1.SetToolTip(Me.CheckBox_keeplog, "saving log file")
        Me.CheckBox_keeplog.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1_start, Me.ToolStripButton2_stop, Me.ToolStripSeparator1, Me.ToolStripButton1, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.TextBox_timer, Me.ToolStripSeparator3, Me.ToolStripLabel2, Me.ToolStripTextBox1_timeout, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(6, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(461, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1_start
        '
        Me.ToolStripButton1_start.Image = CType(resources.GetObject("ToolStripButton1_start.Image"), System.Drawing.Image)
        Me.ToolStripButton1_start.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1_start.Name = "ToolStripButton1_start"
        Me.ToolStripButton1_start.Size = New System.Drawing.Size(51, 22)
        Me.ToolStripButton1_start.Text = "Start"
        '
        'ToolStripButton2_stop
        '
        Me.ToolStripButton2_stop.Enabled = False
        Me.ToolStripButton2_stop.Image = CType(resources.GetObject("ToolStripButton2_stop.Image"), System.Drawing.Image)
        Me.ToolStripButton2_stop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2_stop.Name = "ToolStripButton2_stop"
        Me.ToolStripButton2_stop.Size = New System.Drawing.Size(51, 22)
        Me.ToolStripButton2_stop.Text = "Stop"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(51, 22)
        Me.ToolStripButton1.Text = "Save"
        Me.ToolStripButton1.ToolTipText = "Save settings"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(58, 22)
        Me.ToolStripLabel1.Text = "timing (s)"
        '
        'TextBox_timer
        '
        Me.TextBox_timer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_timer.Name = "TextBox_timer"
        Me.TextBox_timer.Size = New System.Drawing.Size(60, 25)
        Me.TextBox_timer.Text = "30"
        Me.TextBox_timer.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(68, 22)
        Me.ToolStripLabel2.Text = "time out (s)"
        '
        'ToolStripTextBox1_timeout
        '
        Me.ToolStripTextBox1_timeout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolStripTextBox1_timeout.Name = "ToolStripTextBox1_timeout"
        Me.ToolStripTextBox1_timeout.Size = New System.Drawing.Size(60, 25)
        Me.ToolStripTextBox1_timeout.Text = "12"
        Me.ToolStripTextBox1_timeout.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'GroupBox3_proxy
        '
        Me.GroupBox3_proxy.Controls.Add(Me.GroupBox9)
        Me.GroupBox3_proxy.Controls.Add(Me.CheckBox_useproxy)
        Me.GroupBox3_proxy.Controls.Add(Me.GroupBox5)
        Me.GroupBox3_proxy.Controls.Add(Me.GroupBox4)
        Me.GroupBox3_proxy.Location = New System.Drawing.Point(3, 143)
        Me.GroupBox3_proxy.Name = "GroupBox3_proxy"
        Me.GroupBox3_proxy.Size = New System.Drawing.Size(720, 181)
        Me.GroupBox3_proxy.TabIndex = 0
        Me.GroupBox3_proxy.TabStop = False
        Me.GroupBox3_proxy.Text = "web proxy settings"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.GroupBox10)
        Me.GroupBox9.Controls.Add(Me.GroupBox7)
        Me.GroupBox9.Controls.Add(Me.GroupBox8)
        Me.GroupBox9.Location = New System.Drawing.Point(9, 94)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(506, 75)
        Me.GroupBox9.TabIndex = 4
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "options"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.TextBox4_proxy_domain)
        Me.GroupBox10.Location = New System.Drawing.Point(342, 19)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(152, 46)
        Me.GroupBox10.TabIndex = 4
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "domain"
        '
        'TextBox4_proxy_domain
        '
        Me.TextBox4_proxy_domain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox4_proxy_domain.Location = New System.Drawing.Point(3, 16)
        Me.TextBox4_proxy_domain.Name = "TextBox4_proxy_domain"
        Me.TextBox4_proxy_domain.Size = New System.Drawing.Size(146, 20)
        Me.TextBox4_proxy_domain.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TextBox3_password)
        Me.GroupBox5.Location = New System.Drawing.Point(173, 42)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(178, 46)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "password"
        '
        'TextBox3_password
        '
        Me.TextBox3_password.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox3_password.Location = New System.Drawing.Point(3, 16)
        Me.TextBox3_password.Name = "TextBox3_password"
        Me.TextBox3_password.Size = New System.Drawing.Size(172, 20)
        Me.TextBox3_password.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBox_username)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 42)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(158, 46)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "username"
        '
        'TextBox_username
        '
        Me.TextBox_username.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_username.Location = New System.Drawing.Point(3, 16)
        Me.TextBox_username.Name = "TextBox_username"
        Me.TextBox_username.Size = New System.Drawing.Size(152, 20)
        Me.TextBox_username.TabIndex = 0
        '
        'Timer1
        '
        Me.Timer1.Interval = 30000
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(761, 356)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.CheckBox_keeplog)
        Me.TabPage1.Controls.Add(Me.GroupBox3_proxy)
        Me.TabPage1.Controls.Add(Me.GroupBox1_target)
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Controls.Add(Me.CheckBox1_startup)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(753, 330)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "System"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ListView1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(753, 330)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Watch"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(753, 330)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToClipboardToolStripMenuItem, Me.CopyAllToClipboardToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(187, 48)
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
        Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.CopyToClipboardToolStripMenuItem.Text = "Copy to clipboard"
        '
        'CopyAllToClipboardToolStripMenuItem
        '
        Me.CopyAllToClipboardToolStripMenuItem.Name = "CopyAllToClipboardToolStripMenuItem"
        Me.CopyAllToClipboardToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.CopyAllToClipboardToolStripMenuItem.Text = "Copy All to clipboard"
        '
        'TextBox_pingbuffer
        '
        Me.TextBox_pingbuffer.Location = New System.Drawing.Point(170, 46)
        Me.TextBox_pingbuffer.Name = "TextBox_pingbuffer"
        Me.TextBox_pingbuffer.Size = New System.Drawing.Size(43, 20)
        Me.TextBox_pingbuffer.TabIndex = 5
        Me.TextBox_pingbuffer.Text = "32"
        Me.TextBox_pingbuffer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(219, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "( bytes ) Ping Buffer "
        '
        'KeepOnline
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "KeepOnline"
        Me.Size = New System.Drawing.Size(761, 356)
        Me.GroupBox1_target.ResumeLayout(False)
        Me.GroupBox1_target.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox3_proxy.ResumeLayout(False)
        Me.GroupBox3_proxy.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1_target As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel1_paste As System.Windows.Forms.LinkLabel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1_start As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2_stop As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox3_proxy As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_useproxy As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox3_password As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_username As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1_startup As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_proxy_port As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox2_proxy_ipaddress As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox4_proxy_domain As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TextBox_timer As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripTextBox1_timeout As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2_url As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1_ping As System.Windows.Forms.RadioButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyAllToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox_keeplog As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_pingbuffer As System.Windows.Forms.TextBox

End Class
