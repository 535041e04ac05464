<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class forXxkSele
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(forXxkSele))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Pan1CombServerType = New dllLihe_cj.cjComboBox()
        Me.CjLabel6 = New dllLihe_cj.cjLabel()
        Me.Pan1texSjfwq = New dllLihe_cj.cjTextBox()
        Me.CjLabel4 = New dllLihe_cj.cjLabel()
        Me.Pan1texYhmc = New dllLihe_cj.cjTextBox()
        Me.CjLabel3 = New dllLihe_cj.cjLabel()
        Me.Pan1FolderBrowser1 = New VelnoNia.cjFolderBrowser()
        Me.Pan1texXxkmm = New dllLihe_cj.cjTextBox()
        Me.CjLabel2 = New dllLihe_cj.cjLabel()
        Me.CjLabel1 = New dllLihe_cj.cjLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.butNext = New dllLihe_cj.cjButton()
        Me.butPrevious = New dllLihe_cj.cjButton()
        Me.Pan1CombXxksx = New dllLihe_cj.cjComboBox()
        Me.CjLabel7 = New dllLihe_cj.cjLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CjLabel5 = New dllLihe_cj.cjLabel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.xxkmc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.butCancel = New dllLihe_cj.cjButton()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.butConfirm = New dllLihe_cj.cjButton()
        Me.butHelp1 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Pan1CombServerType)
        Me.Panel1.Controls.Add(Me.butConfirm)
        Me.Panel1.Controls.Add(Me.CjLabel6)
        Me.Panel1.Controls.Add(Me.Pan1texSjfwq)
        Me.Panel1.Controls.Add(Me.CjLabel4)
        Me.Panel1.Controls.Add(Me.Pan1texYhmc)
        Me.Panel1.Controls.Add(Me.CjLabel3)
        Me.Panel1.Controls.Add(Me.Pan1FolderBrowser1)
        Me.Panel1.Controls.Add(Me.Pan1texXxkmm)
        Me.Panel1.Controls.Add(Me.CjLabel2)
        Me.Panel1.Controls.Add(Me.CjLabel1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.butNext)
        Me.Panel1.Controls.Add(Me.butPrevious)
        Me.Panel1.Controls.Add(Me.Pan1CombXxksx)
        Me.Panel1.Controls.Add(Me.CjLabel7)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.CjLabel5)
        Me.Panel1.Controls.Add(Me.DataGridView1)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(578, 303)
        Me.Panel1.TabIndex = 14
        '
        'Pan1CombServerType
        '
        Me.Pan1CombServerType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Pan1CombServerType.FormattingEnabled = True
        Me.Pan1CombServerType.Location = New System.Drawing.Point(332, 204)
        Me.Pan1CombServerType.MaxDropDownItems = 12
        Me.Pan1CombServerType.Name = "Pan1CombServerType"
        Me.Pan1CombServerType.Size = New System.Drawing.Size(140, 20)
        Me.Pan1CombServerType.TabIndex = 46
        Me.Pan1CombServerType.Visible = False
        '
        'CjLabel6
        '
        Me.CjLabel6.AutoSize = True
        Me.CjLabel6.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel6.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel6.Location = New System.Drawing.Point(237, 207)
        Me.CjLabel6.Name = "CjLabel6"
        Me.CjLabel6.Size = New System.Drawing.Size(89, 12)
        Me.CjLabel6.TabIndex = 45
        Me.CjLabel6.Text = "数据服务器类型"
        Me.CjLabel6.Visible = False
        '
        'Pan1texSjfwq
        '
        Me.Pan1texSjfwq.Location = New System.Drawing.Point(332, 230)
        Me.Pan1texSjfwq.Name = "Pan1texSjfwq"
        Me.Pan1texSjfwq.Size = New System.Drawing.Size(120, 21)
        Me.Pan1texSjfwq.TabIndex = 44
        Me.Pan1texSjfwq.Visible = False
        '
        'CjLabel4
        '
        Me.CjLabel4.AutoSize = True
        Me.CjLabel4.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel4.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel4.Location = New System.Drawing.Point(237, 233)
        Me.CjLabel4.Name = "CjLabel4"
        Me.CjLabel4.Size = New System.Drawing.Size(89, 12)
        Me.CjLabel4.TabIndex = 43
        Me.CjLabel4.Text = "数据服务器名称"
        Me.CjLabel4.Visible = False
        '
        'Pan1texYhmc
        '
        Me.Pan1texYhmc.Location = New System.Drawing.Point(261, 65)
        Me.Pan1texYhmc.Name = "Pan1texYhmc"
        Me.Pan1texYhmc.Size = New System.Drawing.Size(120, 21)
        Me.Pan1texYhmc.TabIndex = 42
        '
        'CjLabel3
        '
        Me.CjLabel3.AutoSize = True
        Me.CjLabel3.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel3.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel3.Location = New System.Drawing.Point(193, 69)
        Me.CjLabel3.Name = "CjLabel3"
        Me.CjLabel3.Size = New System.Drawing.Size(53, 12)
        Me.CjLabel3.TabIndex = 41
        Me.CjLabel3.Text = "用户名称"
        '
        'Pan1FolderBrowser1
        '
        Me.Pan1FolderBrowser1.BackColor = System.Drawing.Color.Transparent
        Me.Pan1FolderBrowser1.Enabled = False
        Me.Pan1FolderBrowser1.Location = New System.Drawing.Point(261, 36)
        Me.Pan1FolderBrowser1.Name = "Pan1FolderBrowser1"
        Me.Pan1FolderBrowser1.Size = New System.Drawing.Size(312, 24)
        Me.Pan1FolderBrowser1.TabIndex = 39
        '
        'Pan1texXxkmm
        '
        Me.Pan1texXxkmm.Location = New System.Drawing.Point(261, 92)
        Me.Pan1texXxkmm.Name = "Pan1texXxkmm"
        Me.Pan1texXxkmm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Pan1texXxkmm.Size = New System.Drawing.Size(120, 21)
        Me.Pan1texXxkmm.TabIndex = 37
        '
        'CjLabel2
        '
        Me.CjLabel2.AutoSize = True
        Me.CjLabel2.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel2.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel2.Location = New System.Drawing.Point(193, 96)
        Me.CjLabel2.Name = "CjLabel2"
        Me.CjLabel2.Size = New System.Drawing.Size(53, 12)
        Me.CjLabel2.TabIndex = 36
        Me.CjLabel2.Text = "访问密码"
        '
        'CjLabel1
        '
        Me.CjLabel1.AutoSize = True
        Me.CjLabel1.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel1.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel1.Location = New System.Drawing.Point(193, 40)
        Me.CjLabel1.Name = "CjLabel1"
        Me.CjLabel1.Size = New System.Drawing.Size(65, 12)
        Me.CjLabel1.TabIndex = 34
        Me.CjLabel1.Text = "信息库路径"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(10, 253)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(569, 2)
        Me.Label2.TabIndex = 33
        '
        'butNext
        '
        Me.butNext.Location = New System.Drawing.Point(47, 258)
        Me.butNext.Name = "butNext"
        Me.butNext.Size = New System.Drawing.Size(66, 23)
        Me.butNext.TabIndex = 30
        Me.butNext.Text = "下一行"
        Me.butNext.UseVisualStyleBackColor = True
        Me.butNext.Visible = False
        '
        'butPrevious
        '
        Me.butPrevious.Location = New System.Drawing.Point(-19, 258)
        Me.butPrevious.Name = "butPrevious"
        Me.butPrevious.Size = New System.Drawing.Size(66, 23)
        Me.butPrevious.TabIndex = 29
        Me.butPrevious.Text = "上一行"
        Me.butPrevious.UseVisualStyleBackColor = True
        Me.butPrevious.Visible = False
        '
        'Pan1CombXxksx
        '
        Me.Pan1CombXxksx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Pan1CombXxksx.Enabled = False
        Me.Pan1CombXxksx.FormattingEnabled = True
        Me.Pan1CombXxksx.Location = New System.Drawing.Point(261, 119)
        Me.Pan1CombXxksx.MaxDropDownItems = 12
        Me.Pan1CombXxksx.Name = "Pan1CombXxksx"
        Me.Pan1CombXxksx.Size = New System.Drawing.Size(90, 20)
        Me.Pan1CombXxksx.TabIndex = 24
        '
        'CjLabel7
        '
        Me.CjLabel7.AutoSize = True
        Me.CjLabel7.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel7.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel7.Location = New System.Drawing.Point(193, 124)
        Me.CjLabel7.Name = "CjLabel7"
        Me.CjLabel7.Size = New System.Drawing.Size(53, 12)
        Me.CjLabel7.TabIndex = 23
        Me.CjLabel7.Text = "排列顺序"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(190, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(2, 236)
        Me.Label1.TabIndex = 20
        '
        'CjLabel5
        '
        Me.CjLabel5.AutoSize = True
        Me.CjLabel5.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel5.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel5.Location = New System.Drawing.Point(193, 13)
        Me.CjLabel5.Name = "CjLabel5"
        Me.CjLabel5.Size = New System.Drawing.Size(53, 12)
        Me.CjLabel5.TabIndex = 19
        Me.CjLabel5.Text = "修改编辑"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.xxkmc})
        Me.DataGridView1.Location = New System.Drawing.Point(7, 7)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersWidth = 6
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.Size = New System.Drawing.Size(171, 240)
        Me.DataGridView1.TabIndex = 15
        '
        'xxkmc
        '
        Me.xxkmc.HeaderText = "信息库名称"
        Me.xxkmc.Name = "xxkmc"
        Me.xxkmc.ReadOnly = True
        Me.xxkmc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.xxkmc.Width = 160
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(499, 322)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(75, 23)
        Me.butCancel.TabIndex = 13
        Me.butCancel.Text = "关闭"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "SlwlmmHelp.chm"
        '
        'butConfirm
        '
        Me.butConfirm.Location = New System.Drawing.Point(250, 273)
        Me.butConfirm.Name = "butConfirm"
        Me.butConfirm.Size = New System.Drawing.Size(75, 23)
        Me.butConfirm.TabIndex = 15
        Me.butConfirm.Text = "确认"
        Me.butConfirm.UseVisualStyleBackColor = True
        '
        'butHelp1
        '
        Me.butHelp1.FlatAppearance.BorderColor = System.Drawing.Color.LightBlue
        Me.butHelp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butHelp1.Image = CType(resources.GetObject("butHelp1.Image"), System.Drawing.Image)
        Me.butHelp1.Location = New System.Drawing.Point(6, 322)
        Me.butHelp1.Name = "butHelp1"
        Me.butHelp1.Size = New System.Drawing.Size(23, 23)
        Me.butHelp1.TabIndex = 20
        Me.butHelp1.UseVisualStyleBackColor = True
        '
        'forXxkSele
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 357)
        Me.Controls.Add(Me.butHelp1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.butCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "forXxkSele"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "信息库访问权限设置 - 选择信息库"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents butCancel As dllLihe_cj.cjButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CjLabel5 As dllLihe_cj.cjLabel
    Friend WithEvents CjLabel7 As dllLihe_cj.cjLabel
    Friend WithEvents Pan1CombXxksx As dllLihe_cj.cjComboBox
    Friend WithEvents butNext As dllLihe_cj.cjButton
    Friend WithEvents butPrevious As dllLihe_cj.cjButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CjLabel1 As dllLihe_cj.cjLabel
    Friend WithEvents Pan1texXxkmm As dllLihe_cj.cjTextBox
    Friend WithEvents CjLabel2 As dllLihe_cj.cjLabel
    Friend WithEvents xxkmc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Pan1FolderBrowser1 As VelnoNia.cjFolderBrowser
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Pan1texYhmc As dllLihe_cj.cjTextBox
    Friend WithEvents CjLabel3 As dllLihe_cj.cjLabel
    Friend WithEvents Pan1texSjfwq As dllLihe_cj.cjTextBox
    Friend WithEvents CjLabel4 As dllLihe_cj.cjLabel
    Friend WithEvents Pan1CombServerType As dllLihe_cj.cjComboBox
    Friend WithEvents CjLabel6 As dllLihe_cj.cjLabel
    Friend WithEvents butConfirm As dllLihe_cj.cjButton
    Friend WithEvents butHelp1 As System.Windows.Forms.Button
End Class
