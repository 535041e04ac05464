<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class forSeleYhfw
    Inherits VelnoNia.for_Model1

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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.combYhfw = New dllLihe_cj.cjComboBox
        Me.CjLabel1 = New dllLihe_cj.cjLabel
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.YhName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.butAdd = New dllLihe_cj.cjButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.DataGridView3 = New System.Windows.Forms.DataGridView
        Me.YhName_3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.butDel = New dllLihe_cj.cjButton
        Me.labTitle = New dllLihe_cj.cjLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.radiForbid = New dllLihe_cj.cjRadioButton
        Me.radiCan = New dllLihe_cj.cjRadioButton
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cjLine1
        '
        Me.cjLine1.Location = New System.Drawing.Point(6, 356)
        Me.cjLine1.Size = New System.Drawing.Size(480, 2)
        '
        'butConfirm
        '
        Me.butConfirm.Location = New System.Drawing.Point(167, 371)
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(248, 371)
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.combYhfw)
        Me.Panel1.Controls.Add(Me.CjLabel1)
        Me.Panel1.Controls.Add(Me.DataGridView2)
        Me.Panel1.Location = New System.Drawing.Point(12, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 306)
        Me.Panel1.TabIndex = 6
        '
        'combYhfw
        '
        Me.combYhfw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combYhfw.FormattingEnabled = True
        Me.combYhfw.Location = New System.Drawing.Point(52, 4)
        Me.combYhfw.Name = "combYhfw"
        Me.combYhfw.Size = New System.Drawing.Size(132, 20)
        Me.combYhfw.TabIndex = 3
        '
        'CjLabel1
        '
        Me.CjLabel1.AutoSize = True
        Me.CjLabel1.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel1.Location = New System.Drawing.Point(5, 7)
        Me.CjLabel1.Name = "CjLabel1"
        Me.CjLabel1.Size = New System.Drawing.Size(41, 12)
        Me.CjLabel1.TabIndex = 2
        Me.CjLabel1.Text = "用户组"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.YhName})
        Me.DataGridView2.Location = New System.Drawing.Point(0, 32)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 23
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(195, 269)
        Me.DataGridView2.TabIndex = 0
        '
        'YhName
        '
        Me.YhName.HeaderText = "用户名称表"
        Me.YhName.Name = "YhName"
        Me.YhName.ReadOnly = True
        Me.YhName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.YhName.Width = 190
        '
        'butAdd
        '
        Me.butAdd.Location = New System.Drawing.Point(218, 130)
        Me.butAdd.Name = "butAdd"
        Me.butAdd.Size = New System.Drawing.Size(54, 23)
        Me.butAdd.TabIndex = 1
        Me.butAdd.Text = "添加→"
        Me.butAdd.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.radiCan)
        Me.Panel2.Controls.Add(Me.radiForbid)
        Me.Panel2.Controls.Add(Me.DataGridView3)
        Me.Panel2.Location = New System.Drawing.Point(279, 39)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(200, 306)
        Me.Panel2.TabIndex = 7
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AllowUserToResizeRows = False
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.YhName_3})
        Me.DataGridView3.Location = New System.Drawing.Point(0, 32)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.RowHeadersVisible = False
        Me.DataGridView3.RowTemplate.Height = 23
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView3.Size = New System.Drawing.Size(195, 269)
        Me.DataGridView3.TabIndex = 0
        '
        'YhName_3
        '
        Me.YhName_3.HeaderText = "用户范围"
        Me.YhName_3.Name = "YhName_3"
        Me.YhName_3.ReadOnly = True
        Me.YhName_3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.YhName_3.Width = 190
        '
        'butDel
        '
        Me.butDel.Location = New System.Drawing.Point(218, 159)
        Me.butDel.Name = "butDel"
        Me.butDel.Size = New System.Drawing.Size(54, 23)
        Me.butDel.TabIndex = 1
        Me.butDel.Text = "←删除"
        Me.butDel.UseVisualStyleBackColor = True
        '
        'labTitle
        '
        Me.labTitle.AutoSize = True
        Me.labTitle.BackColor = System.Drawing.Color.Transparent
        Me.labTitle.ForeColor = System.Drawing.Color.Maroon
        Me.labTitle.Location = New System.Drawing.Point(14, 9)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(215, 12)
        Me.labTitle.TabIndex = 8
        Me.labTitle.Text = "<用户名称> → <项目名称> －用户范围"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(6, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(480, 2)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Label1"
        '
        'radiForbid
        '
        Me.radiForbid.AutoSize = True
        Me.radiForbid.Location = New System.Drawing.Point(8, 7)
        Me.radiForbid.Name = "radiForbid"
        Me.radiForbid.Size = New System.Drawing.Size(71, 16)
        Me.radiForbid.TabIndex = 1
        Me.radiForbid.TabStop = True
        Me.radiForbid.Text = "禁止访问"
        Me.radiForbid.UseVisualStyleBackColor = True
        '
        'radiCan
        '
        Me.radiCan.AutoSize = True
        Me.radiCan.Location = New System.Drawing.Point(85, 7)
        Me.radiCan.Name = "radiCan"
        Me.radiCan.Size = New System.Drawing.Size(71, 16)
        Me.radiCan.TabIndex = 2
        Me.radiCan.TabStop = True
        Me.radiCan.Text = "可以访问"
        Me.radiCan.UseVisualStyleBackColor = True
        '
        'forSeleYhfw
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(491, 406)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.labTitle)
        Me.Controls.Add(Me.butDel)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.butAdd)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "forSeleYhfw"
        Me.Text = "访问权限 - 用户范围"
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.cjLine1, 0)
        Me.Controls.SetChildIndex(Me.butConfirm, 0)
        Me.Controls.SetChildIndex(Me.butAdd, 0)
        Me.Controls.SetChildIndex(Me.butCancel, 0)
        Me.Controls.SetChildIndex(Me.Panel2, 0)
        Me.Controls.SetChildIndex(Me.butDel, 0)
        Me.Controls.SetChildIndex(Me.labTitle, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents butAdd As dllLihe_cj.cjButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents butDel As dllLihe_cj.cjButton
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents combYhfw As dllLihe_cj.cjComboBox
    Friend WithEvents CjLabel1 As dllLihe_cj.cjLabel
    Friend WithEvents YhName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents YhName_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents labTitle As dllLihe_cj.cjLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents radiCan As dllLihe_cj.cjRadioButton
    Friend WithEvents radiForbid As dllLihe_cj.cjRadioButton
End Class
