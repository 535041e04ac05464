<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class forXmAccessQx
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
    '可以用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(forXmAccessQx))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Bxm = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.labXmmc = New dllLihe_cj.cjLabel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.texWjnr = New dllLihe_cj.cjTextBox
        Me.comWjnr_i = New dllLihe_cj.cjComboBox
        Me.CjLabel6 = New dllLihe_cj.cjLabel
        Me.texFjgl = New dllLihe_cj.cjTextBox
        Me.panYhfw = New System.Windows.Forms.Panel
        Me.labYhfw_c = New dllLihe_cj.cjLabel
        Me.comYhfw_i = New dllLihe_cj.cjComboBox
        Me.butYhfw_m = New dllLihe_cj.cjButton
        Me.butFlfw_m = New dllLihe_cj.cjButton
        Me.CjLabel4 = New dllLihe_cj.cjLabel
        Me.comFlfw_i = New dllLihe_cj.cjComboBox
        Me.comFjgl_i = New dllLihe_cj.cjComboBox
        Me.labFjgl = New dllLihe_cj.cjLabel
        Me.butZdfw_m = New dllLihe_cj.cjButton
        Me.CjLabel5 = New dllLihe_cj.cjLabel
        Me.comZdfw_i = New dllLihe_cj.cjComboBox
        Me.CjLabel3 = New dllLihe_cj.cjLabel
        Me.texWjdj = New dllLihe_cj.cjTextBox
        Me.comWjdj = New dllLihe_cj.cjComboBox
        Me.comXmqx = New dllLihe_cj.cjComboBox
        Me.CjLabel1 = New dllLihe_cj.cjLabel
        Me.butHelp1 = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.CjLabel2 = New dllLihe_cj.cjLabel
        Me.butCancel = New dllLihe_cj.cjButton
        Me.butOk = New dllLihe_cj.cjButton
        Me.labYhzMc = New dllLihe_cj.cjLabel
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.panYhfw.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeight = 22
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Bxm})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 30)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 30
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(216, 325)
        Me.DataGridView1.TabIndex = 3
        '
        'Bxm
        '
        Me.Bxm.HeaderText = "项目名称列表"
        Me.Bxm.Name = "Bxm"
        Me.Bxm.ReadOnly = True
        Me.Bxm.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Bxm.Width = 210
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(4, 358)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(490, 2)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Label1"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(12, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(430, 2)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Label2"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.labXmmc)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.comXmqx)
        Me.Panel1.Controls.Add(Me.CjLabel1)
        Me.Panel1.Location = New System.Drawing.Point(244, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 325)
        Me.Panel1.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(0, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(240, 2)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Label3"
        '
        'labXmmc
        '
        Me.labXmmc.AutoSize = True
        Me.labXmmc.BackColor = System.Drawing.Color.Transparent
        Me.labXmmc.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.labXmmc.Location = New System.Drawing.Point(5, 4)
        Me.labXmmc.Name = "labXmmc"
        Me.labXmmc.Size = New System.Drawing.Size(131, 12)
        Me.labXmmc.TabIndex = 8
        Me.labXmmc.Text = "修改编辑 - <项目名称>"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.texWjnr)
        Me.Panel2.Controls.Add(Me.comWjnr_i)
        Me.Panel2.Controls.Add(Me.CjLabel6)
        Me.Panel2.Controls.Add(Me.texFjgl)
        Me.Panel2.Controls.Add(Me.panYhfw)
        Me.Panel2.Controls.Add(Me.butFlfw_m)
        Me.Panel2.Controls.Add(Me.CjLabel4)
        Me.Panel2.Controls.Add(Me.comFlfw_i)
        Me.Panel2.Controls.Add(Me.comFjgl_i)
        Me.Panel2.Controls.Add(Me.labFjgl)
        Me.Panel2.Controls.Add(Me.butZdfw_m)
        Me.Panel2.Controls.Add(Me.CjLabel5)
        Me.Panel2.Controls.Add(Me.comZdfw_i)
        Me.Panel2.Controls.Add(Me.CjLabel3)
        Me.Panel2.Controls.Add(Me.texWjdj)
        Me.Panel2.Controls.Add(Me.comWjdj)
        Me.Panel2.Location = New System.Drawing.Point(0, 59)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(236, 263)
        Me.Panel2.TabIndex = 7
        '
        'texWjnr
        '
        Me.texWjnr.Enabled = False
        Me.texWjnr.Location = New System.Drawing.Point(61, 142)
        Me.texWjnr.Name = "texWjnr"
        Me.texWjnr.Size = New System.Drawing.Size(104, 21)
        Me.texWjnr.TabIndex = 29
        Me.texWjnr.Text = "可以访问"
        '
        'comWjnr_i
        '
        Me.comWjnr_i.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comWjnr_i.DropDownWidth = 121
        Me.comWjnr_i.FormattingEnabled = True
        Me.comWjnr_i.Location = New System.Drawing.Point(61, 142)
        Me.comWjnr_i.MaxDropDownItems = 12
        Me.comWjnr_i.Name = "comWjnr_i"
        Me.comWjnr_i.Size = New System.Drawing.Size(121, 20)
        Me.comWjnr_i.TabIndex = 28
        '
        'CjLabel6
        '
        Me.CjLabel6.AutoSize = True
        Me.CjLabel6.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel6.Location = New System.Drawing.Point(5, 145)
        Me.CjLabel6.Name = "CjLabel6"
        Me.CjLabel6.Size = New System.Drawing.Size(53, 12)
        Me.CjLabel6.TabIndex = 27
        Me.CjLabel6.Text = "文件内容"
        '
        'texFjgl
        '
        Me.texFjgl.Enabled = False
        Me.texFjgl.Location = New System.Drawing.Point(61, 115)
        Me.texFjgl.Name = "texFjgl"
        Me.texFjgl.Size = New System.Drawing.Size(104, 21)
        Me.texFjgl.TabIndex = 26
        Me.texFjgl.Text = "不能"
        '
        'panYhfw
        '
        Me.panYhfw.BackColor = System.Drawing.Color.Transparent
        Me.panYhfw.Controls.Add(Me.labYhfw_c)
        Me.panYhfw.Controls.Add(Me.comYhfw_i)
        Me.panYhfw.Controls.Add(Me.butYhfw_m)
        Me.panYhfw.Location = New System.Drawing.Point(5, 88)
        Me.panYhfw.Name = "panYhfw"
        Me.panYhfw.Size = New System.Drawing.Size(226, 21)
        Me.panYhfw.TabIndex = 25
        '
        'labYhfw_c
        '
        Me.labYhfw_c.AutoSize = True
        Me.labYhfw_c.BackColor = System.Drawing.Color.Transparent
        Me.labYhfw_c.Location = New System.Drawing.Point(0, 3)
        Me.labYhfw_c.Name = "labYhfw_c"
        Me.labYhfw_c.Size = New System.Drawing.Size(53, 12)
        Me.labYhfw_c.TabIndex = 10
        Me.labYhfw_c.Text = "用户范围"
        '
        'comYhfw_i
        '
        Me.comYhfw_i.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comYhfw_i.FormattingEnabled = True
        Me.comYhfw_i.Location = New System.Drawing.Point(56, 0)
        Me.comYhfw_i.MaxDropDownItems = 12
        Me.comYhfw_i.Name = "comYhfw_i"
        Me.comYhfw_i.Size = New System.Drawing.Size(121, 20)
        Me.comYhfw_i.TabIndex = 11
        '
        'butYhfw_m
        '
        Me.butYhfw_m.Location = New System.Drawing.Point(180, 0)
        Me.butYhfw_m.Name = "butYhfw_m"
        Me.butYhfw_m.Size = New System.Drawing.Size(42, 21)
        Me.butYhfw_m.TabIndex = 16
        Me.butYhfw_m.Text = "编辑"
        Me.butYhfw_m.UseVisualStyleBackColor = True
        '
        'butFlfw_m
        '
        Me.butFlfw_m.Location = New System.Drawing.Point(185, 9)
        Me.butFlfw_m.Name = "butFlfw_m"
        Me.butFlfw_m.Size = New System.Drawing.Size(42, 21)
        Me.butFlfw_m.TabIndex = 24
        Me.butFlfw_m.Text = "编辑"
        Me.butFlfw_m.UseVisualStyleBackColor = True
        '
        'CjLabel4
        '
        Me.CjLabel4.AutoSize = True
        Me.CjLabel4.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel4.Location = New System.Drawing.Point(5, 12)
        Me.CjLabel4.Name = "CjLabel4"
        Me.CjLabel4.Size = New System.Drawing.Size(53, 12)
        Me.CjLabel4.TabIndex = 23
        Me.CjLabel4.Text = "文件分类"
        '
        'comFlfw_i
        '
        Me.comFlfw_i.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comFlfw_i.FormattingEnabled = True
        Me.comFlfw_i.Location = New System.Drawing.Point(61, 9)
        Me.comFlfw_i.MaxDropDownItems = 12
        Me.comFlfw_i.Name = "comFlfw_i"
        Me.comFlfw_i.Size = New System.Drawing.Size(121, 20)
        Me.comFlfw_i.TabIndex = 22
        '
        'comFjgl_i
        '
        Me.comFjgl_i.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comFjgl_i.FormattingEnabled = True
        Me.comFjgl_i.Location = New System.Drawing.Point(61, 115)
        Me.comFjgl_i.MaxDropDownItems = 12
        Me.comFjgl_i.Name = "comFjgl_i"
        Me.comFjgl_i.Size = New System.Drawing.Size(121, 20)
        Me.comFjgl_i.TabIndex = 21
        '
        'labFjgl
        '
        Me.labFjgl.AutoSize = True
        Me.labFjgl.BackColor = System.Drawing.Color.Transparent
        Me.labFjgl.Location = New System.Drawing.Point(5, 118)
        Me.labFjgl.Name = "labFjgl"
        Me.labFjgl.Size = New System.Drawing.Size(53, 12)
        Me.labFjgl.TabIndex = 20
        Me.labFjgl.Text = "附件管理"
        '
        'butZdfw_m
        '
        Me.butZdfw_m.Location = New System.Drawing.Point(185, 62)
        Me.butZdfw_m.Name = "butZdfw_m"
        Me.butZdfw_m.Size = New System.Drawing.Size(42, 21)
        Me.butZdfw_m.TabIndex = 19
        Me.butZdfw_m.Text = "编辑"
        Me.butZdfw_m.UseVisualStyleBackColor = True
        '
        'CjLabel5
        '
        Me.CjLabel5.AutoSize = True
        Me.CjLabel5.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel5.Location = New System.Drawing.Point(5, 65)
        Me.CjLabel5.Name = "CjLabel5"
        Me.CjLabel5.Size = New System.Drawing.Size(53, 12)
        Me.CjLabel5.TabIndex = 18
        Me.CjLabel5.Text = "文件属性"
        '
        'comZdfw_i
        '
        Me.comZdfw_i.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comZdfw_i.FormattingEnabled = True
        Me.comZdfw_i.Location = New System.Drawing.Point(61, 62)
        Me.comZdfw_i.MaxDropDownItems = 12
        Me.comZdfw_i.Name = "comZdfw_i"
        Me.comZdfw_i.Size = New System.Drawing.Size(121, 20)
        Me.comZdfw_i.TabIndex = 17
        '
        'CjLabel3
        '
        Me.CjLabel3.AutoSize = True
        Me.CjLabel3.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel3.Location = New System.Drawing.Point(5, 38)
        Me.CjLabel3.Name = "CjLabel3"
        Me.CjLabel3.Size = New System.Drawing.Size(53, 12)
        Me.CjLabel3.TabIndex = 14
        Me.CjLabel3.Text = "文件等级"
        '
        'texWjdj
        '
        Me.texWjdj.Enabled = False
        Me.texWjdj.Location = New System.Drawing.Point(61, 35)
        Me.texWjdj.Name = "texWjdj"
        Me.texWjdj.Size = New System.Drawing.Size(104, 21)
        Me.texWjdj.TabIndex = 15
        Me.texWjdj.Text = "忽略"
        '
        'comWjdj
        '
        Me.comWjdj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comWjdj.FormattingEnabled = True
        Me.comWjdj.Location = New System.Drawing.Point(61, 35)
        Me.comWjdj.MaxDropDownItems = 12
        Me.comWjdj.Name = "comWjdj"
        Me.comWjdj.Size = New System.Drawing.Size(121, 20)
        Me.comWjdj.TabIndex = 13
        '
        'comXmqx
        '
        Me.comXmqx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comXmqx.FormattingEnabled = True
        Me.comXmqx.Location = New System.Drawing.Point(61, 33)
        Me.comXmqx.MaxDropDownItems = 12
        Me.comXmqx.Name = "comXmqx"
        Me.comXmqx.Size = New System.Drawing.Size(121, 20)
        Me.comXmqx.TabIndex = 6
        '
        'CjLabel1
        '
        Me.CjLabel1.AutoSize = True
        Me.CjLabel1.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel1.Location = New System.Drawing.Point(5, 36)
        Me.CjLabel1.Name = "CjLabel1"
        Me.CjLabel1.Size = New System.Drawing.Size(53, 12)
        Me.CjLabel1.TabIndex = 5
        Me.CjLabel1.Text = "项目权限"
        '
        'butHelp1
        '
        Me.butHelp1.FlatAppearance.BorderColor = System.Drawing.Color.LightBlue
        Me.butHelp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butHelp1.Image = CType(resources.GetObject("butHelp1.Image"), System.Drawing.Image)
        Me.butHelp1.Location = New System.Drawing.Point(12, 375)
        Me.butHelp1.Name = "butHelp1"
        Me.butHelp1.Size = New System.Drawing.Size(23, 23)
        Me.butHelp1.TabIndex = 21
        Me.butHelp1.UseVisualStyleBackColor = True
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "SlwlmmHelp.chm"
        '
        'CjLabel2
        '
        Me.CjLabel2.AutoSize = True
        Me.CjLabel2.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel2.Location = New System.Drawing.Point(10, 9)
        Me.CjLabel2.Name = "CjLabel2"
        Me.CjLabel2.Size = New System.Drawing.Size(77, 12)
        Me.CjLabel2.TabIndex = 9
        Me.CjLabel2.Text = "用户组名称："
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(238, 375)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(75, 23)
        Me.butCancel.TabIndex = 6
        Me.butCancel.Text = "取消"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'butOk
        '
        Me.butOk.Location = New System.Drawing.Point(157, 375)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(75, 23)
        Me.butOk.TabIndex = 5
        Me.butOk.Text = "确认"
        Me.butOk.UseVisualStyleBackColor = True
        '
        'labYhzMc
        '
        Me.labYhzMc.AutoSize = True
        Me.labYhzMc.BackColor = System.Drawing.Color.Transparent
        Me.labYhzMc.ForeColor = System.Drawing.Color.Maroon
        Me.labYhzMc.Location = New System.Drawing.Point(93, 9)
        Me.labYhzMc.Name = "labYhzMc"
        Me.labYhzMc.Size = New System.Drawing.Size(77, 12)
        Me.labYhzMc.TabIndex = 1
        Me.labYhzMc.Text = "<用户组名称>"
        '
        'forXmAccessQx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(496, 410)
        Me.Controls.Add(Me.butHelp1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CjLabel2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butOk)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.labYhzMc)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "forXmAccessQx"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "项目访问权限设置"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.panYhfw.ResumeLayout(False)
        Me.panYhfw.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labYhzMc As dllLihe_cj.cjLabel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butOk As dllLihe_cj.cjButton
    Friend WithEvents butCancel As dllLihe_cj.cjButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CjLabel2 As dllLihe_cj.cjLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents comXmqx As dllLihe_cj.cjComboBox
    Friend WithEvents CjLabel1 As dllLihe_cj.cjLabel
    Friend WithEvents Bxm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CjLabel3 As dllLihe_cj.cjLabel
    Friend WithEvents comWjdj As dllLihe_cj.cjComboBox
    Friend WithEvents comYhfw_i As dllLihe_cj.cjComboBox
    Friend WithEvents labYhfw_c As dllLihe_cj.cjLabel
    Friend WithEvents texWjdj As dllLihe_cj.cjTextBox
    Friend WithEvents labXmmc As dllLihe_cj.cjLabel
    Friend WithEvents butYhfw_m As dllLihe_cj.cjButton
    Friend WithEvents butZdfw_m As dllLihe_cj.cjButton
    Friend WithEvents CjLabel5 As dllLihe_cj.cjLabel
    Friend WithEvents comZdfw_i As dllLihe_cj.cjComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents comFjgl_i As dllLihe_cj.cjComboBox
    Friend WithEvents labFjgl As dllLihe_cj.cjLabel
    Friend WithEvents CjLabel4 As dllLihe_cj.cjLabel
    Friend WithEvents butFlfw_m As dllLihe_cj.cjButton
    Friend WithEvents comFlfw_i As dllLihe_cj.cjComboBox
    Friend WithEvents butHelp1 As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents panYhfw As System.Windows.Forms.Panel
    Friend WithEvents texFjgl As dllLihe_cj.cjTextBox
    Friend WithEvents texWjnr As dllLihe_cj.cjTextBox
    Friend WithEvents comWjnr_i As dllLihe_cj.cjComboBox
    Friend WithEvents CjLabel6 As dllLihe_cj.cjLabel
End Class
