<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class forSeleZdfw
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

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents sx_yh As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents sx_mc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CjLabel1 As dllLihe_cj.cjLabel
    Friend WithEvents labTitle As dllLihe_cj.cjLabel

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CjLabel1 = New dllLihe_cj.cjLabel
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.sx_yh = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.sx_mc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.labTitle = New dllLihe_cj.cjLabel
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cjLine1
        '
        Me.cjLine1.Location = New System.Drawing.Point(6, 310)
        Me.cjLine1.Size = New System.Drawing.Size(282, 2)
        '
        'butConfirm
        '
        Me.butConfirm.Location = New System.Drawing.Point(69, 325)
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(150, 325)
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.CjLabel1)
        Me.Panel1.Controls.Add(Me.DataGridView1)
        Me.Panel1.Location = New System.Drawing.Point(13, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(269, 276)
        Me.Panel1.TabIndex = 6
        '
        'CjLabel1
        '
        Me.CjLabel1.AutoSize = True
        Me.CjLabel1.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CjLabel1.Location = New System.Drawing.Point(12, 6)
        Me.CjLabel1.Name = "CjLabel1"
        Me.CjLabel1.Size = New System.Drawing.Size(227, 12)
        Me.CjLabel1.TabIndex = 1
        Me.CjLabel1.Text = "┏ 选择禁止访问的属性（有勾表示选中）"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sx_yh, Me.sx_mc})
        Me.DataGridView1.Location = New System.Drawing.Point(4, 28)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(258, 241)
        Me.DataGridView1.TabIndex = 0
        '
        'sx_yh
        '
        Me.sx_yh.HeaderText = ""
        Me.sx_yh.Name = "sx_yh"
        Me.sx_yh.Width = 36
        '
        'sx_mc
        '
        Me.sx_mc.HeaderText = "属性名称"
        Me.sx_mc.Name = "sx_mc"
        Me.sx_mc.ReadOnly = True
        Me.sx_mc.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.sx_mc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.sx_mc.Width = 215
        '
        'labTitle
        '
        Me.labTitle.AutoSize = True
        Me.labTitle.BackColor = System.Drawing.Color.Transparent
        Me.labTitle.ForeColor = System.Drawing.Color.Maroon
        Me.labTitle.Location = New System.Drawing.Point(13, 13)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(227, 12)
        Me.labTitle.TabIndex = 7
        Me.labTitle.Text = "<用户组名称> → <项目名称> - 文件属性"
        '
        'forSeleZdfw
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(294, 360)
        Me.Controls.Add(Me.labTitle)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "forSeleZdfw"
        Me.Text = "访问权限 - 文件属性"
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.labTitle, 0)
        Me.Controls.SetChildIndex(Me.cjLine1, 0)
        Me.Controls.SetChildIndex(Me.butConfirm, 0)
        Me.Controls.SetChildIndex(Me.butCancel, 0)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
