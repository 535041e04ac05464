<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class forXxkAccessQx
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(forXxkAccessQx))
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.labXxklj_cap = New dllLihe_cj.cjLabel
        Me.labXxklj = New dllLihe_cj.cjLabel
        Me.labXxkName_cap = New dllLihe_cj.cjLabel
        Me.labXxkName = New dllLihe_cj.cjLabel
        Me.butClose = New dllLihe_cj.cjButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.CjLabel1 = New dllLihe_cj.cjLabel
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Pan1ediNote = New dllLihe_cj.cjEditBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.but1XmSet = New dllLihe_cj.cjButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.but1Bhyh = New dllLihe_cj.cjButton
        Me.edi1Bhyh = New dllLihe_cj.cjEditBox
        Me.CjLabel8 = New dllLihe_cj.cjLabel
        Me.Pan1texYhzmc = New dllLihe_cj.cjTextBox
        Me.CjLabel11 = New dllLihe_cj.cjLabel
        Me.CjLabel5 = New dllLihe_cj.cjLabel
        Me.but1Cancel = New dllLihe_cj.cjButton
        Me.but1Edit = New dllLihe_cj.cjButton
        Me.but1Save = New dllLihe_cj.cjButton
        Me.but1Next = New dllLihe_cj.cjButton
        Me.but1Previous = New dllLihe_cj.cjButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.but1Delete = New dllLihe_cj.cjButton
        Me.but1Add = New dllLihe_cj.cjButton
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.GroupName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupNote = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.combYhfw = New dllLihe_cj.cjComboBox
        Me.CjLabel6 = New dllLihe_cj.cjLabel
        Me.Pan2comIsForbid = New dllLihe_cj.cjComboBox
        Me.CjLabel2 = New dllLihe_cj.cjLabel
        Me.Pan2texYhmc = New dllLihe_cj.cjTextBox
        Me.CjLabel4 = New dllLihe_cj.cjLabel
        Me.Pan2comYhCan = New dllLihe_cj.cjComboBox
        Me.CjLabel7 = New dllLihe_cj.cjLabel
        Me.Pan2ediNote = New dllLihe_cj.cjEditBox
        Me.CjLabel10 = New dllLihe_cj.cjLabel
        Me.CjLabel12 = New dllLihe_cj.cjLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.but2Cancel = New dllLihe_cj.cjButton
        Me.but2Edit = New dllLihe_cj.cjButton
        Me.but2Next = New dllLihe_cj.cjButton
        Me.but2Previous = New dllLihe_cj.cjButton
        Me.Pan2comGroup = New dllLihe_cj.cjComboBox
        Me.CjLabel13 = New dllLihe_cj.cjLabel
        Me.Pan2texXxkMm = New dllLihe_cj.cjTextBox
        Me.CjLabel14 = New dllLihe_cj.cjLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.but2Save = New dllLihe_cj.cjButton
        Me.but2Delete = New dllLihe_cj.cjButton
        Me.but2Add = New dllLihe_cj.cjButton
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.YhName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MmNote = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label2 = New System.Windows.Forms.Label
        Me.butHelp1 = New System.Windows.Forms.Button
        Me.texYhzId = New dllLihe_cj.cjTextBox
        Me.CjLabel3 = New dllLihe_cj.cjLabel
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel11.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "SlwlmmHelp.chm"
        '
        'labXxklj_cap
        '
        Me.labXxklj_cap.AutoSize = True
        Me.labXxklj_cap.BackColor = System.Drawing.Color.Transparent
        Me.labXxklj_cap.ForeColor = System.Drawing.Color.DarkGreen
        Me.labXxklj_cap.Location = New System.Drawing.Point(403, 15)
        Me.labXxklj_cap.Name = "labXxklj_cap"
        Me.labXxklj_cap.Size = New System.Drawing.Size(77, 12)
        Me.labXxklj_cap.TabIndex = 20
        Me.labXxklj_cap.Text = "信息库路径："
        '
        'labXxklj
        '
        Me.labXxklj.AutoSize = True
        Me.labXxklj.BackColor = System.Drawing.Color.Transparent
        Me.labXxklj.ForeColor = System.Drawing.Color.Maroon
        Me.labXxklj.Location = New System.Drawing.Point(483, 15)
        Me.labXxklj.Name = "labXxklj"
        Me.labXxklj.Size = New System.Drawing.Size(77, 12)
        Me.labXxklj.TabIndex = 19
        Me.labXxklj.Text = "<信息库路径>"
        '
        'labXxkName_cap
        '
        Me.labXxkName_cap.AutoSize = True
        Me.labXxkName_cap.BackColor = System.Drawing.Color.Transparent
        Me.labXxkName_cap.ForeColor = System.Drawing.Color.DarkGreen
        Me.labXxkName_cap.Location = New System.Drawing.Point(12, 15)
        Me.labXxkName_cap.Name = "labXxkName_cap"
        Me.labXxkName_cap.Size = New System.Drawing.Size(77, 12)
        Me.labXxkName_cap.TabIndex = 18
        Me.labXxkName_cap.Text = "信息库名称："
        '
        'labXxkName
        '
        Me.labXxkName.AutoSize = True
        Me.labXxkName.BackColor = System.Drawing.Color.Transparent
        Me.labXxkName.ForeColor = System.Drawing.Color.Maroon
        Me.labXxkName.Location = New System.Drawing.Point(92, 15)
        Me.labXxkName.Name = "labXxkName"
        Me.labXxkName.Size = New System.Drawing.Size(77, 12)
        Me.labXxkName.TabIndex = 15
        Me.labXxkName.Text = "<信息库名称>"
        '
        'butClose
        '
        Me.butClose.Location = New System.Drawing.Point(683, 513)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(75, 23)
        Me.butClose.TabIndex = 13
        Me.butClose.Text = "关闭"
        Me.butClose.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 39)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(750, 468)
        Me.TabControl1.TabIndex = 21
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.CjLabel1)
        Me.TabPage1.Controls.Add(Me.Panel11)
        Me.TabPage1.Controls.Add(Me.but1XmSet)
        Me.TabPage1.Controls.Add(Me.but1Next)
        Me.TabPage1.Controls.Add(Me.but1Previous)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.but1Delete)
        Me.TabPage1.Controls.Add(Me.but1Add)
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(742, 442)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "用户组  "
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'CjLabel1
        '
        Me.CjLabel1.AutoSize = True
        Me.CjLabel1.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel1.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel1.Location = New System.Drawing.Point(388, 11)
        Me.CjLabel1.Name = "CjLabel1"
        Me.CjLabel1.Size = New System.Drawing.Size(29, 12)
        Me.CjLabel1.TabIndex = 76
        Me.CjLabel1.Text = "详细"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Transparent
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.texYhzId)
        Me.Panel11.Controls.Add(Me.CjLabel3)
        Me.Panel11.Controls.Add(Me.Pan1ediNote)
        Me.Panel11.Controls.Add(Me.Label6)
        Me.Panel11.Controls.Add(Me.Label3)
        Me.Panel11.Controls.Add(Me.but1Bhyh)
        Me.Panel11.Controls.Add(Me.edi1Bhyh)
        Me.Panel11.Controls.Add(Me.CjLabel8)
        Me.Panel11.Controls.Add(Me.Pan1texYhzmc)
        Me.Panel11.Controls.Add(Me.CjLabel11)
        Me.Panel11.Controls.Add(Me.CjLabel5)
        Me.Panel11.Controls.Add(Me.but1Cancel)
        Me.Panel11.Controls.Add(Me.but1Edit)
        Me.Panel11.Controls.Add(Me.but1Save)
        Me.Panel11.Location = New System.Drawing.Point(386, 28)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(349, 365)
        Me.Panel11.TabIndex = 75
        '
        'Pan1ediNote
        '
        Me.Pan1ediNote.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Pan1ediNote.DetectUrls = False
        Me.Pan1ediNote.Location = New System.Drawing.Point(11, 97)
        Me.Pan1ediNote.Name = "Pan1ediNote"
        Me.Pan1ediNote.ReadOnly = True
        Me.Pan1ediNote.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.Pan1ediNote.ShowSelectionMargin = True
        Me.Pan1ediNote.Size = New System.Drawing.Size(328, 79)
        Me.Pan1ediNote.TabIndex = 97
        Me.Pan1ediNote.Text = ""
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(4, 225)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(337, 2)
        Me.Label6.TabIndex = 94
        Me.Label6.Text = "Label6"
        '
        'but1XmSet
        '
        Me.but1XmSet.Location = New System.Drawing.Point(504, 405)
        Me.but1XmSet.Name = "but1XmSet"
        Me.but1XmSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.but1XmSet.Size = New System.Drawing.Size(120, 23)
        Me.but1XmSet.TabIndex = 93
        Me.but1XmSet.Text = "访问权限设置"
        Me.but1XmSet.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(3, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(337, 2)
        Me.Label3.TabIndex = 86
        Me.Label3.Text = "Label3"
        '
        'but1Bhyh
        '
        Me.but1Bhyh.Location = New System.Drawing.Point(11, 257)
        Me.but1Bhyh.Name = "but1Bhyh"
        Me.but1Bhyh.Size = New System.Drawing.Size(52, 23)
        Me.but1Bhyh.TabIndex = 84
        Me.but1Bhyh.Text = "编辑"
        Me.but1Bhyh.UseVisualStyleBackColor = True
        '
        'edi1Bhyh
        '
        Me.edi1Bhyh.BackColor = System.Drawing.Color.WhiteSmoke
        Me.edi1Bhyh.DetectUrls = False
        Me.edi1Bhyh.Location = New System.Drawing.Point(71, 238)
        Me.edi1Bhyh.Name = "edi1Bhyh"
        Me.edi1Bhyh.ReadOnly = True
        Me.edi1Bhyh.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.edi1Bhyh.ShowSelectionMargin = True
        Me.edi1Bhyh.Size = New System.Drawing.Size(268, 123)
        Me.edi1Bhyh.TabIndex = 83
        Me.edi1Bhyh.Text = ""
        '
        'CjLabel8
        '
        Me.CjLabel8.AutoSize = True
        Me.CjLabel8.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel8.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel8.Location = New System.Drawing.Point(12, 241)
        Me.CjLabel8.Name = "CjLabel8"
        Me.CjLabel8.Size = New System.Drawing.Size(53, 12)
        Me.CjLabel8.TabIndex = 82
        Me.CjLabel8.Text = "包含用户"
        '
        'Pan1texYhzmc
        '
        Me.Pan1texYhzmc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Pan1texYhzmc.Location = New System.Drawing.Point(79, 54)
        Me.Pan1texYhzmc.Name = "Pan1texYhzmc"
        Me.Pan1texYhzmc.ReadOnly = True
        Me.Pan1texYhzmc.Size = New System.Drawing.Size(169, 21)
        Me.Pan1texYhzmc.TabIndex = 76
        '
        'CjLabel11
        '
        Me.CjLabel11.AutoSize = True
        Me.CjLabel11.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel11.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel11.Location = New System.Drawing.Point(9, 57)
        Me.CjLabel11.Name = "CjLabel11"
        Me.CjLabel11.Size = New System.Drawing.Size(65, 12)
        Me.CjLabel11.TabIndex = 81
        Me.CjLabel11.Text = "用户组名称"
        '
        'CjLabel5
        '
        Me.CjLabel5.AutoSize = True
        Me.CjLabel5.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel5.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel5.Location = New System.Drawing.Point(9, 79)
        Me.CjLabel5.Name = "CjLabel5"
        Me.CjLabel5.Size = New System.Drawing.Size(29, 12)
        Me.CjLabel5.TabIndex = 79
        Me.CjLabel5.Text = "注释"
        '
        'but1Cancel
        '
        Me.but1Cancel.Location = New System.Drawing.Point(202, 186)
        Me.but1Cancel.Name = "but1Cancel"
        Me.but1Cancel.Size = New System.Drawing.Size(60, 23)
        Me.but1Cancel.TabIndex = 78
        Me.but1Cancel.Text = "取消"
        Me.but1Cancel.UseVisualStyleBackColor = True
        '
        'but1Edit
        '
        Me.but1Edit.Location = New System.Drawing.Point(82, 186)
        Me.but1Edit.Name = "but1Edit"
        Me.but1Edit.Size = New System.Drawing.Size(60, 23)
        Me.but1Edit.TabIndex = 77
        Me.but1Edit.Text = "编辑"
        Me.but1Edit.UseVisualStyleBackColor = True
        '
        'but1Save
        '
        Me.but1Save.Location = New System.Drawing.Point(142, 186)
        Me.but1Save.Name = "but1Save"
        Me.but1Save.Size = New System.Drawing.Size(60, 23)
        Me.but1Save.TabIndex = 75
        Me.but1Save.Text = "保存"
        Me.but1Save.UseVisualStyleBackColor = True
        '
        'but1Next
        '
        Me.but1Next.Location = New System.Drawing.Point(83, 405)
        Me.but1Next.Name = "but1Next"
        Me.but1Next.Size = New System.Drawing.Size(60, 23)
        Me.but1Next.TabIndex = 58
        Me.but1Next.Text = "下一行"
        Me.but1Next.UseVisualStyleBackColor = True
        '
        'but1Previous
        '
        Me.but1Previous.Location = New System.Drawing.Point(23, 405)
        Me.but1Previous.Name = "but1Previous"
        Me.but1Previous.Size = New System.Drawing.Size(60, 23)
        Me.but1Previous.TabIndex = 57
        Me.but1Previous.Text = "上一行"
        Me.but1Previous.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(379, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(2, 392)
        Me.Label1.TabIndex = 50
        '
        'but1Delete
        '
        Me.but1Delete.Location = New System.Drawing.Point(208, 405)
        Me.but1Delete.Name = "but1Delete"
        Me.but1Delete.Size = New System.Drawing.Size(60, 23)
        Me.but1Delete.TabIndex = 48
        Me.but1Delete.Text = "删除"
        Me.but1Delete.UseVisualStyleBackColor = True
        '
        'but1Add
        '
        Me.but1Add.Location = New System.Drawing.Point(148, 405)
        Me.but1Add.Name = "but1Add"
        Me.but1Add.Size = New System.Drawing.Size(60, 23)
        Me.but1Add.TabIndex = 47
        Me.but1Add.Text = "添加"
        Me.but1Add.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GroupName, Me.GroupNote})
        Me.DataGridView1.Location = New System.Drawing.Point(6, 6)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersWidth = 18
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.Size = New System.Drawing.Size(367, 387)
        Me.DataGridView1.TabIndex = 46
        '
        'GroupName
        '
        Me.GroupName.HeaderText = "用户组名称"
        Me.GroupName.Name = "GroupName"
        Me.GroupName.ReadOnly = True
        Me.GroupName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.GroupName.Width = 160
        '
        'GroupNote
        '
        Me.GroupNote.HeaderText = "注释"
        Me.GroupNote.Name = "GroupNote"
        Me.GroupNote.ReadOnly = True
        Me.GroupNote.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.GroupNote.Width = 200
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.combYhfw)
        Me.TabPage2.Controls.Add(Me.CjLabel6)
        Me.TabPage2.Controls.Add(Me.Pan2comIsForbid)
        Me.TabPage2.Controls.Add(Me.CjLabel2)
        Me.TabPage2.Controls.Add(Me.Pan2texYhmc)
        Me.TabPage2.Controls.Add(Me.CjLabel4)
        Me.TabPage2.Controls.Add(Me.Pan2comYhCan)
        Me.TabPage2.Controls.Add(Me.CjLabel7)
        Me.TabPage2.Controls.Add(Me.Pan2ediNote)
        Me.TabPage2.Controls.Add(Me.CjLabel10)
        Me.TabPage2.Controls.Add(Me.CjLabel12)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.but2Cancel)
        Me.TabPage2.Controls.Add(Me.but2Edit)
        Me.TabPage2.Controls.Add(Me.but2Next)
        Me.TabPage2.Controls.Add(Me.but2Previous)
        Me.TabPage2.Controls.Add(Me.Pan2comGroup)
        Me.TabPage2.Controls.Add(Me.CjLabel13)
        Me.TabPage2.Controls.Add(Me.Pan2texXxkMm)
        Me.TabPage2.Controls.Add(Me.CjLabel14)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.but2Save)
        Me.TabPage2.Controls.Add(Me.but2Delete)
        Me.TabPage2.Controls.Add(Me.but2Add)
        Me.TabPage2.Controls.Add(Me.DataGridView2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(742, 442)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "用户  "
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'combYhfw
        '
        Me.combYhfw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combYhfw.FormattingEnabled = True
        Me.combYhfw.Location = New System.Drawing.Point(65, 9)
        Me.combYhfw.MaxDropDownItems = 12
        Me.combYhfw.Name = "combYhfw"
        Me.combYhfw.Size = New System.Drawing.Size(176, 20)
        Me.combYhfw.TabIndex = 92
        '
        'CjLabel6
        '
        Me.CjLabel6.AutoSize = True
        Me.CjLabel6.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel6.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel6.Location = New System.Drawing.Point(6, 12)
        Me.CjLabel6.Name = "CjLabel6"
        Me.CjLabel6.Size = New System.Drawing.Size(53, 12)
        Me.CjLabel6.TabIndex = 91
        Me.CjLabel6.Text = "用户范围"
        '
        'Pan2comIsForbid
        '
        Me.Pan2comIsForbid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Pan2comIsForbid.FormattingEnabled = True
        Me.Pan2comIsForbid.Location = New System.Drawing.Point(499, 143)
        Me.Pan2comIsForbid.MaxDropDownItems = 12
        Me.Pan2comIsForbid.Name = "Pan2comIsForbid"
        Me.Pan2comIsForbid.Size = New System.Drawing.Size(121, 20)
        Me.Pan2comIsForbid.TabIndex = 90
        '
        'CjLabel2
        '
        Me.CjLabel2.AutoSize = True
        Me.CjLabel2.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel2.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel2.Location = New System.Drawing.Point(392, 146)
        Me.CjLabel2.Name = "CjLabel2"
        Me.CjLabel2.Size = New System.Drawing.Size(53, 12)
        Me.CjLabel2.TabIndex = 89
        Me.CjLabel2.Text = "是否禁用"
        '
        'Pan2texYhmc
        '
        Me.Pan2texYhmc.Location = New System.Drawing.Point(462, 35)
        Me.Pan2texYhmc.Name = "Pan2texYhmc"
        Me.Pan2texYhmc.Size = New System.Drawing.Size(158, 21)
        Me.Pan2texYhmc.TabIndex = 74
        '
        'CjLabel4
        '
        Me.CjLabel4.AutoSize = True
        Me.CjLabel4.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel4.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel4.Location = New System.Drawing.Point(392, 38)
        Me.CjLabel4.Name = "CjLabel4"
        Me.CjLabel4.Size = New System.Drawing.Size(53, 12)
        Me.CjLabel4.TabIndex = 88
        Me.CjLabel4.Text = "用户名称"
        '
        'Pan2comYhCan
        '
        Me.Pan2comYhCan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Pan2comYhCan.FormattingEnabled = True
        Me.Pan2comYhCan.Location = New System.Drawing.Point(499, 117)
        Me.Pan2comYhCan.MaxDropDownItems = 12
        Me.Pan2comYhCan.Name = "Pan2comYhCan"
        Me.Pan2comYhCan.Size = New System.Drawing.Size(121, 20)
        Me.Pan2comYhCan.TabIndex = 87
        '
        'CjLabel7
        '
        Me.CjLabel7.AutoSize = True
        Me.CjLabel7.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel7.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel7.Location = New System.Drawing.Point(392, 120)
        Me.CjLabel7.Name = "CjLabel7"
        Me.CjLabel7.Size = New System.Drawing.Size(101, 12)
        Me.CjLabel7.TabIndex = 86
        Me.CjLabel7.Text = "用户可否更改密码"
        '
        'Pan2ediNote
        '
        Me.Pan2ediNote.DetectUrls = False
        Me.Pan2ediNote.Location = New System.Drawing.Point(419, 186)
        Me.Pan2ediNote.Name = "Pan2ediNote"
        Me.Pan2ediNote.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.Pan2ediNote.ShowSelectionMargin = True
        Me.Pan2ediNote.Size = New System.Drawing.Size(253, 100)
        Me.Pan2ediNote.TabIndex = 85
        Me.Pan2ediNote.Text = ""
        '
        'CjLabel10
        '
        Me.CjLabel10.AutoSize = True
        Me.CjLabel10.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel10.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel10.Location = New System.Drawing.Point(387, 11)
        Me.CjLabel10.Name = "CjLabel10"
        Me.CjLabel10.Size = New System.Drawing.Size(53, 12)
        Me.CjLabel10.TabIndex = 84
        Me.CjLabel10.Text = "修改编辑"
        '
        'CjLabel12
        '
        Me.CjLabel12.AutoSize = True
        Me.CjLabel12.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel12.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel12.Location = New System.Drawing.Point(392, 171)
        Me.CjLabel12.Name = "CjLabel12"
        Me.CjLabel12.Size = New System.Drawing.Size(29, 12)
        Me.CjLabel12.TabIndex = 83
        Me.CjLabel12.Text = "注释"
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(379, 391)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(358, 2)
        Me.Label4.TabIndex = 82
        Me.Label4.Text = "Label4"
        '
        'but2Cancel
        '
        Me.but2Cancel.Location = New System.Drawing.Point(570, 317)
        Me.but2Cancel.Name = "but2Cancel"
        Me.but2Cancel.Size = New System.Drawing.Size(60, 23)
        Me.but2Cancel.TabIndex = 81
        Me.but2Cancel.Text = "取消"
        Me.but2Cancel.UseVisualStyleBackColor = True
        '
        'but2Edit
        '
        Me.but2Edit.Location = New System.Drawing.Point(450, 317)
        Me.but2Edit.Name = "but2Edit"
        Me.but2Edit.Size = New System.Drawing.Size(60, 23)
        Me.but2Edit.TabIndex = 80
        Me.but2Edit.Text = "编辑"
        Me.but2Edit.UseVisualStyleBackColor = True
        '
        'but2Next
        '
        Me.but2Next.Location = New System.Drawing.Point(83, 405)
        Me.but2Next.Name = "but2Next"
        Me.but2Next.Size = New System.Drawing.Size(60, 23)
        Me.but2Next.TabIndex = 79
        Me.but2Next.Text = "下一行"
        Me.but2Next.UseVisualStyleBackColor = True
        '
        'but2Previous
        '
        Me.but2Previous.Location = New System.Drawing.Point(23, 405)
        Me.but2Previous.Name = "but2Previous"
        Me.but2Previous.Size = New System.Drawing.Size(60, 23)
        Me.but2Previous.TabIndex = 78
        Me.but2Previous.Text = "上一行"
        Me.but2Previous.UseVisualStyleBackColor = True
        '
        'Pan2comGroup
        '
        Me.Pan2comGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Pan2comGroup.FormattingEnabled = True
        Me.Pan2comGroup.Location = New System.Drawing.Point(462, 91)
        Me.Pan2comGroup.MaxDropDownItems = 12
        Me.Pan2comGroup.Name = "Pan2comGroup"
        Me.Pan2comGroup.Size = New System.Drawing.Size(158, 20)
        Me.Pan2comGroup.TabIndex = 77
        '
        'CjLabel13
        '
        Me.CjLabel13.AutoSize = True
        Me.CjLabel13.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel13.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel13.Location = New System.Drawing.Point(392, 94)
        Me.CjLabel13.Name = "CjLabel13"
        Me.CjLabel13.Size = New System.Drawing.Size(53, 12)
        Me.CjLabel13.TabIndex = 76
        Me.CjLabel13.Text = "访问权限"
        '
        'Pan2texXxkMm
        '
        Me.Pan2texXxkMm.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Pan2texXxkMm.Location = New System.Drawing.Point(462, 63)
        Me.Pan2texXxkMm.Name = "Pan2texXxkMm"
        Me.Pan2texXxkMm.Size = New System.Drawing.Size(158, 21)
        Me.Pan2texXxkMm.TabIndex = 75
        '
        'CjLabel14
        '
        Me.CjLabel14.AutoSize = True
        Me.CjLabel14.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel14.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel14.Location = New System.Drawing.Point(392, 66)
        Me.CjLabel14.Name = "CjLabel14"
        Me.CjLabel14.Size = New System.Drawing.Size(65, 12)
        Me.CjLabel14.TabIndex = 73
        Me.CjLabel14.Text = "信息库密码"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(379, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(2, 392)
        Me.Label5.TabIndex = 72
        '
        'but2Save
        '
        Me.but2Save.Location = New System.Drawing.Point(510, 317)
        Me.but2Save.Name = "but2Save"
        Me.but2Save.Size = New System.Drawing.Size(60, 23)
        Me.but2Save.TabIndex = 71
        Me.but2Save.Text = "保存"
        Me.but2Save.UseVisualStyleBackColor = True
        '
        'but2Delete
        '
        Me.but2Delete.Location = New System.Drawing.Point(208, 405)
        Me.but2Delete.Name = "but2Delete"
        Me.but2Delete.Size = New System.Drawing.Size(60, 23)
        Me.but2Delete.TabIndex = 70
        Me.but2Delete.Text = "删除"
        Me.but2Delete.UseVisualStyleBackColor = True
        '
        'but2Add
        '
        Me.but2Add.Location = New System.Drawing.Point(148, 405)
        Me.but2Add.Name = "but2Add"
        Me.but2Add.Size = New System.Drawing.Size(60, 23)
        Me.but2Add.TabIndex = 69
        Me.but2Add.Text = "添加"
        Me.but2Add.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.YhName, Me.MmNote})
        Me.DataGridView2.Location = New System.Drawing.Point(6, 36)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersWidth = 18
        Me.DataGridView2.RowTemplate.Height = 23
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.ShowCellToolTips = False
        Me.DataGridView2.Size = New System.Drawing.Size(367, 357)
        Me.DataGridView2.TabIndex = 68
        '
        'YhName
        '
        Me.YhName.HeaderText = "用户名称"
        Me.YhName.Name = "YhName"
        Me.YhName.ReadOnly = True
        Me.YhName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.YhName.Width = 160
        '
        'MmNote
        '
        Me.MmNote.HeaderText = "注释"
        Me.MmNote.Name = "MmNote"
        Me.MmNote.ReadOnly = True
        Me.MmNote.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MmNote.Width = 200
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(12, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(750, 2)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Label2"
        '
        'butHelp1
        '
        Me.butHelp1.FlatAppearance.BorderColor = System.Drawing.Color.LightBlue
        Me.butHelp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butHelp1.Image = CType(resources.GetObject("butHelp1.Image"), System.Drawing.Image)
        Me.butHelp1.Location = New System.Drawing.Point(12, 513)
        Me.butHelp1.Name = "butHelp1"
        Me.butHelp1.Size = New System.Drawing.Size(23, 23)
        Me.butHelp1.TabIndex = 63
        Me.butHelp1.UseVisualStyleBackColor = True
        '
        'texYhzId
        '
        Me.texYhzId.BackColor = System.Drawing.Color.WhiteSmoke
        Me.texYhzId.Location = New System.Drawing.Point(79, 10)
        Me.texYhzId.Name = "texYhzId"
        Me.texYhzId.ReadOnly = True
        Me.texYhzId.Size = New System.Drawing.Size(169, 21)
        Me.texYhzId.TabIndex = 98
        '
        'CjLabel3
        '
        Me.CjLabel3.AutoSize = True
        Me.CjLabel3.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel3.ForeColor = System.Drawing.Color.DarkGreen
        Me.CjLabel3.Location = New System.Drawing.Point(9, 13)
        Me.CjLabel3.Name = "CjLabel3"
        Me.CjLabel3.Size = New System.Drawing.Size(65, 12)
        Me.CjLabel3.TabIndex = 99
        Me.CjLabel3.Text = "用户组标识"
        '
        'forXxkAccessQx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 548)
        Me.Controls.Add(Me.butHelp1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.labXxklj_cap)
        Me.Controls.Add(Me.labXxklj)
        Me.Controls.Add(Me.labXxkName_cap)
        Me.Controls.Add(Me.labXxkName)
        Me.Controls.Add(Me.butClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpKeyword(Me, "")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "forXxkAccessQx"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "信息库访问权限设置"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butClose As dllLihe_cj.cjButton
    Friend WithEvents labXxkName As dllLihe_cj.cjLabel
    Friend WithEvents labXxkName_cap As dllLihe_cj.cjLabel
    Friend WithEvents labXxklj_cap As dllLihe_cj.cjLabel
    Friend WithEvents labXxklj As dllLihe_cj.cjLabel
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents but1Next As dllLihe_cj.cjButton
    Friend WithEvents but1Previous As dllLihe_cj.cjButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents but1Delete As dllLihe_cj.cjButton
    Friend WithEvents but1Add As dllLihe_cj.cjButton
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Pan2texYhmc As dllLihe_cj.cjTextBox
    Friend WithEvents CjLabel4 As dllLihe_cj.cjLabel
    Friend WithEvents Pan2comYhCan As dllLihe_cj.cjComboBox
    Friend WithEvents CjLabel7 As dllLihe_cj.cjLabel
    Friend WithEvents Pan2ediNote As dllLihe_cj.cjEditBox
    Friend WithEvents CjLabel10 As dllLihe_cj.cjLabel
    Friend WithEvents CjLabel12 As dllLihe_cj.cjLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents but2Cancel As dllLihe_cj.cjButton
    Friend WithEvents but2Edit As dllLihe_cj.cjButton
    Friend WithEvents but2Next As dllLihe_cj.cjButton
    Friend WithEvents but2Previous As dllLihe_cj.cjButton
    Friend WithEvents Pan2comGroup As dllLihe_cj.cjComboBox
    Friend WithEvents CjLabel13 As dllLihe_cj.cjLabel
    Friend WithEvents Pan2texXxkMm As dllLihe_cj.cjTextBox
    Friend WithEvents CjLabel14 As dllLihe_cj.cjLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents but2Save As dllLihe_cj.cjButton
    Friend WithEvents but2Delete As dllLihe_cj.cjButton
    Friend WithEvents but2Add As dllLihe_cj.cjButton
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents YhName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MmNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pan2comIsForbid As dllLihe_cj.cjComboBox
    Friend WithEvents CjLabel2 As dllLihe_cj.cjLabel
    Friend WithEvents CjLabel6 As dllLihe_cj.cjLabel
    Friend WithEvents combYhfw As dllLihe_cj.cjComboBox
    Friend WithEvents butHelp1 As System.Windows.Forms.Button
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents CjLabel1 As dllLihe_cj.cjLabel
    Friend WithEvents but1Bhyh As dllLihe_cj.cjButton
    Friend WithEvents edi1Bhyh As dllLihe_cj.cjEditBox
    Friend WithEvents CjLabel8 As dllLihe_cj.cjLabel
    Friend WithEvents Pan1texYhzmc As dllLihe_cj.cjTextBox
    Friend WithEvents CjLabel11 As dllLihe_cj.cjLabel
    Friend WithEvents CjLabel5 As dllLihe_cj.cjLabel
    Friend WithEvents but1Cancel As dllLihe_cj.cjButton
    Friend WithEvents but1Edit As dllLihe_cj.cjButton
    Friend WithEvents but1Save As dllLihe_cj.cjButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents but1XmSet As dllLihe_cj.cjButton
    Friend WithEvents Pan1ediNote As dllLihe_cj.cjEditBox
    Friend WithEvents texYhzId As dllLihe_cj.cjTextBox
    Friend WithEvents CjLabel3 As dllLihe_cj.cjLabel
End Class
