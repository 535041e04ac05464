<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class forYhzYhfw
    Inherits for_Model1

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CjLabel1 = New dllLihe_cj.cjLabel()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.butAdd = New dllLihe_cj.cjButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CjLabel2 = New dllLihe_cj.cjLabel()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.YhName_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.butDel = New dllLihe_cj.cjButton()
        Me.labTitle = New dllLihe_cj.cjLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.YhName_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Yhzmc_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cjLine1
        '
        Me.cjLine1.Location = New System.Drawing.Point(6, 337)
        Me.cjLine1.Size = New System.Drawing.Size(554, 2)
        '
        'butConfirm
        '
        Me.butConfirm.Location = New System.Drawing.Point(204, 352)
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(285, 352)
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.CjLabel1)
        Me.Panel1.Controls.Add(Me.DataGridView2)
        Me.Panel1.Location = New System.Drawing.Point(12, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(304, 282)
        Me.Panel1.TabIndex = 6
        '
        'CjLabel1
        '
        Me.CjLabel1.AutoSize = True
        Me.CjLabel1.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel1.Location = New System.Drawing.Point(5, 7)
        Me.CjLabel1.Name = "CjLabel1"
        Me.CjLabel1.Size = New System.Drawing.Size(137, 12)
        Me.CjLabel1.TabIndex = 2
        Me.CjLabel1.Text = "当前用户组的非隶属用户"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.YhName_2, Me.Yhzmc_2})
        Me.DataGridView2.Location = New System.Drawing.Point(0, 32)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 23
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(297, 239)
        Me.DataGridView2.TabIndex = 0
        '
        'butAdd
        '
        Me.butAdd.Location = New System.Drawing.Point(322, 130)
        Me.butAdd.Name = "butAdd"
        Me.butAdd.Size = New System.Drawing.Size(54, 23)
        Me.butAdd.TabIndex = 1
        Me.butAdd.Text = "添加→"
        Me.butAdd.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.CjLabel2)
        Me.Panel2.Controls.Add(Me.DataGridView3)
        Me.Panel2.Location = New System.Drawing.Point(383, 39)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(170, 282)
        Me.Panel2.TabIndex = 7
        '
        'CjLabel2
        '
        Me.CjLabel2.AutoSize = True
        Me.CjLabel2.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel2.Location = New System.Drawing.Point(6, 7)
        Me.CjLabel2.Name = "CjLabel2"
        Me.CjLabel2.Size = New System.Drawing.Size(125, 12)
        Me.CjLabel2.TabIndex = 3
        Me.CjLabel2.Text = "当前用户组的隶属用户"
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
        Me.DataGridView3.Size = New System.Drawing.Size(165, 239)
        Me.DataGridView3.TabIndex = 0
        '
        'YhName_3
        '
        Me.YhName_3.HeaderText = "户名称表"
        Me.YhName_3.Name = "YhName_3"
        Me.YhName_3.ReadOnly = True
        Me.YhName_3.Width = 160
        '
        'butDel
        '
        Me.butDel.Location = New System.Drawing.Point(322, 159)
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
        Me.labTitle.Size = New System.Drawing.Size(101, 12)
        Me.labTitle.TabIndex = 8
        Me.labTitle.Text = "当前用户组名称："
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(6, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(554, 2)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Label1"
        '
        'YhName_2
        '
        Me.YhName_2.HeaderText = "用户名称"
        Me.YhName_2.Name = "YhName_2"
        Me.YhName_2.ReadOnly = True
        Me.YhName_2.Width = 146
        '
        'Yhzmc_2
        '
        Me.Yhzmc_2.HeaderText = "隶属的用户组名称"
        Me.Yhzmc_2.Name = "Yhzmc_2"
        Me.Yhzmc_2.ReadOnly = True
        Me.Yhzmc_2.Width = 146
        '
        'forYhzYhfw
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(565, 386)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.labTitle)
        Me.Controls.Add(Me.butDel)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.butAdd)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "forYhzYhfw"
        Me.Text = "为当前用户组设置隶属用户"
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
    Friend WithEvents CjLabel1 As dllLihe_cj.cjLabel
    Friend WithEvents labTitle As dllLihe_cj.cjLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CjLabel2 As dllLihe_cj.cjLabel
    Friend WithEvents YhName_3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents YhName_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Yhzmc_2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
