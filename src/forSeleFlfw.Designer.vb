<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class forSeleFlfw
    Inherits for_Mod1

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
        Me.SpliCont1 = New System.Windows.Forms.SplitContainer
        Me.labNote = New dllLihe_cj.cjLabel
        Me.radiPanel1 = New dllLihe_cj.cjPanel
        Me.radiCan = New dllLihe_cj.cjRadioButton
        Me.radForbid = New dllLihe_cj.cjRadioButton
        Me.labTitle = New dllLihe_cj.cjLabel
        Me.FlTreeMult = New cjTreeMult
        Me.SpliForm.Panel1.SuspendLayout()
        Me.SpliForm.Panel2.SuspendLayout()
        Me.SpliForm.SuspendLayout()
        Me.SpliBottom.Panel2.SuspendLayout()
        Me.SpliBottom.SuspendLayout()
        Me.SpliCont1.Panel1.SuspendLayout()
        Me.SpliCont1.Panel2.SuspendLayout()
        Me.SpliCont1.SuspendLayout()
        Me.radiPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SpliForm
        '
        Me.SpliForm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SpliForm.Panel1.Controls.Add(Me.SpliCont1)
        Me.SpliForm.Size = New System.Drawing.Size(419, 463)
        Me.SpliForm.SplitterDistance = 413
        '
        'SpliBottom
        '
        Me.SpliBottom.Size = New System.Drawing.Size(415, 42)
        Me.SpliBottom.SplitterDistance = 233
        '
        'SpliCont1
        '
        Me.SpliCont1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpliCont1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SpliCont1.IsSplitterFixed = True
        Me.SpliCont1.Location = New System.Drawing.Point(0, 0)
        Me.SpliCont1.Name = "SpliCont1"
        Me.SpliCont1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SpliCont1.Panel1
        '
        Me.SpliCont1.Panel1.Controls.Add(Me.labNote)
        Me.SpliCont1.Panel1.Controls.Add(Me.radiPanel1)
        Me.SpliCont1.Panel1.Controls.Add(Me.labTitle)
        '
        'SpliCont1.Panel2
        '
        Me.SpliCont1.Panel2.Controls.Add(Me.FlTreeMult)
        Me.SpliCont1.Size = New System.Drawing.Size(415, 409)
        Me.SpliCont1.SplitterDistance = 62
        Me.SpliCont1.TabIndex = 0
        '
        'labNote
        '
        Me.labNote.AutoSize = True
        Me.labNote.BackColor = System.Drawing.Color.Transparent
        Me.labNote.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.labNote.Location = New System.Drawing.Point(12, 44)
        Me.labNote.Name = "labNote"
        Me.labNote.Size = New System.Drawing.Size(227, 12)
        Me.labNote.TabIndex = 11
        Me.labNote.Text = "┏ 选择禁止访问的分类（有勾表示选中）"
        '
        'radiPanel1
        '
        Me.radiPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.radiPanel1.Controls.Add(Me.radiCan)
        Me.radiPanel1.Controls.Add(Me.radForbid)
        Me.radiPanel1.Location = New System.Drawing.Point(261, 9)
        Me.radiPanel1.Name = "radiPanel1"
        Me.radiPanel1.Size = New System.Drawing.Size(146, 26)
        Me.radiPanel1.TabIndex = 10
        Me.radiPanel1.Visible = False
        '
        'radiCan
        '
        Me.radiCan.AutoSize = True
        Me.radiCan.Location = New System.Drawing.Point(84, 3)
        Me.radiCan.Name = "radiCan"
        Me.radiCan.Size = New System.Drawing.Size(71, 16)
        Me.radiCan.TabIndex = 5
        Me.radiCan.TabStop = True
        Me.radiCan.Text = "许可访问"
        Me.radiCan.UseVisualStyleBackColor = True
        '
        'radForbid
        '
        Me.radForbid.AutoSize = True
        Me.radForbid.Location = New System.Drawing.Point(4, 3)
        Me.radForbid.Name = "radForbid"
        Me.radForbid.Size = New System.Drawing.Size(71, 16)
        Me.radForbid.TabIndex = 4
        Me.radForbid.TabStop = True
        Me.radForbid.Text = "禁止访问"
        Me.radForbid.UseVisualStyleBackColor = True
        '
        'labTitle
        '
        Me.labTitle.AutoSize = True
        Me.labTitle.BackColor = System.Drawing.Color.Transparent
        Me.labTitle.ForeColor = System.Drawing.Color.Maroon
        Me.labTitle.Location = New System.Drawing.Point(12, 9)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(161, 12)
        Me.labTitle.TabIndex = 9
        Me.labTitle.Text = "<用户组名称> → <项目名称>"
        '
        'FlTreeMult
        '
        Me.FlTreeMult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlTreeMult.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FlTreeMult.Location = New System.Drawing.Point(0, 0)
        Me.FlTreeMult.Name = "FlTreeMult"
        Me.FlTreeMult.Size = New System.Drawing.Size(415, 343)
        Me.FlTreeMult.TabIndex = 9
        '
        'forSeleFlfw
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(419, 463)
        Me.Name = "forSeleFlfw"
        Me.Text = "访问权限 - 分类设置"
        Me.SpliForm.Panel1.ResumeLayout(False)
        Me.SpliForm.Panel2.ResumeLayout(False)
        Me.SpliForm.ResumeLayout(False)
        Me.SpliBottom.Panel2.ResumeLayout(False)
        Me.SpliBottom.ResumeLayout(False)
        Me.SpliCont1.Panel1.ResumeLayout(False)
        Me.SpliCont1.Panel1.PerformLayout()
        Me.SpliCont1.Panel2.ResumeLayout(False)
        Me.SpliCont1.ResumeLayout(False)
        Me.radiPanel1.ResumeLayout(False)
        Me.radiPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SpliCont1 As System.Windows.Forms.SplitContainer
    Friend WithEvents radiPanel1 As dllLihe_cj.cjPanel
    Friend WithEvents radiCan As dllLihe_cj.cjRadioButton
    Friend WithEvents radForbid As dllLihe_cj.cjRadioButton
    Friend WithEvents labTitle As dllLihe_cj.cjLabel
    Friend WithEvents labNote As dllLihe_cj.cjLabel
    Friend WithEvents FlTreeMult As cjTreeMult
End Class
