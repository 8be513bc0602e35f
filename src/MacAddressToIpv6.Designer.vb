<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MacAddressToIpv6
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_ip_mac = New System.Windows.Forms.TextBox()
        Me.Button_get_ip = New System.Windows.Forms.Button()
        Me.TextBox_ip_address = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_pc_mac = New System.Windows.Forms.TextBox()
        Me.Button_get_pc_name = New System.Windows.Forms.Button()
        Me.TextBox_computer_name = New System.Windows.Forms.TextBox()
        Me.Button_get_mac = New System.Windows.Forms.Button()
        Me.TextBox_ipv6 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Button_get_mac)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(507, 313)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Mac Address"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.TextBox_ipv6)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.TextBox_ip_mac)
        Me.GroupBox3.Controls.Add(Me.Button_get_ip)
        Me.GroupBox3.Controls.Add(Me.TextBox_ip_address)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 130)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(492, 139)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "IP Address"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "MAC from ipv4"
        '
        'TextBox_ip_mac
        '
        Me.TextBox_ip_mac.Location = New System.Drawing.Point(113, 93)
        Me.TextBox_ip_mac.Name = "TextBox_ip_mac"
        Me.TextBox_ip_mac.Size = New System.Drawing.Size(287, 20)
        Me.TextBox_ip_mac.TabIndex = 5
        '
        'Button_get_ip
        '
        Me.Button_get_ip.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_get_ip.Location = New System.Drawing.Point(406, 16)
        Me.Button_get_ip.Name = "Button_get_ip"
        Me.Button_get_ip.Size = New System.Drawing.Size(75, 23)
        Me.Button_get_ip.TabIndex = 2
        Me.Button_get_ip.Text = "get local"
        Me.Button_get_ip.UseVisualStyleBackColor = True
        '
        'TextBox_ip_address
        '
        Me.TextBox_ip_address.Location = New System.Drawing.Point(113, 19)
        Me.TextBox_ip_address.Name = "TextBox_ip_address"
        Me.TextBox_ip_address.Size = New System.Drawing.Size(287, 20)
        Me.TextBox_ip_address.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.TextBox_pc_mac)
        Me.GroupBox2.Controls.Add(Me.Button_get_pc_name)
        Me.GroupBox2.Controls.Add(Me.TextBox_computer_name)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(492, 105)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Computer Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "local / LAN"
        '
        'TextBox_pc_mac
        '
        Me.TextBox_pc_mac.Location = New System.Drawing.Point(113, 66)
        Me.TextBox_pc_mac.Name = "TextBox_pc_mac"
        Me.TextBox_pc_mac.Size = New System.Drawing.Size(287, 20)
        Me.TextBox_pc_mac.TabIndex = 3
        '
        'Button_get_pc_name
        '
        Me.Button_get_pc_name.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_get_pc_name.Location = New System.Drawing.Point(406, 16)
        Me.Button_get_pc_name.Name = "Button_get_pc_name"
        Me.Button_get_pc_name.Size = New System.Drawing.Size(75, 23)
        Me.Button_get_pc_name.TabIndex = 2
        Me.Button_get_pc_name.Text = "get local"
        Me.Button_get_pc_name.UseVisualStyleBackColor = True
        '
        'TextBox_computer_name
        '
        Me.TextBox_computer_name.Location = New System.Drawing.Point(113, 19)
        Me.TextBox_computer_name.Name = "TextBox_computer_name"
        Me.TextBox_computer_name.Size = New System.Drawing.Size(287, 20)
        Me.TextBox_computer_name.TabIndex = 0
        '
        'Button_get_mac
        '
        Me.Button_get_mac.Location = New System.Drawing.Point(332, 275)
        Me.Button_get_mac.Name = "Button_get_mac"
        Me.Button_get_mac.Size = New System.Drawing.Size(155, 23)
        Me.Button_get_mac.TabIndex = 1
        Me.Button_get_mac.Text = "Search MAC address"
        Me.Button_get_mac.UseVisualStyleBackColor = True
        '
        'TextBox_ipv6
        '
        Me.TextBox_ipv6.ForeColor = System.Drawing.Color.Silver
        Me.TextBox_ipv6.Location = New System.Drawing.Point(113, 45)
        Me.TextBox_ipv6.Name = "TextBox_ipv6"
        Me.TextBox_ipv6.Size = New System.Drawing.Size(287, 20)
        Me.TextBox_ipv6.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Silver
        Me.Label3.Location = New System.Drawing.Point(9, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Local IPv6"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "IPv4 ( local / LAN )"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "MAC from domain"
        '
        'MacAddressToIpv6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "MacAddressToIpv6"
        Me.Size = New System.Drawing.Size(622, 374)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_get_mac As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_get_ip As System.Windows.Forms.Button
    Friend WithEvents TextBox_ip_address As System.Windows.Forms.TextBox
    Friend WithEvents Button_get_pc_name As System.Windows.Forms.Button
    Friend WithEvents TextBox_computer_name As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_pc_mac As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ip_mac As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ipv6 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
