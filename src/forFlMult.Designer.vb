<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class forFlMult
    Inherits VelnoNia.for_Mod1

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
        Me.FlTreeMult = New VelnoNia.cjTreeMult
        Me.SpliForm.Panel1.SuspendLayout()
        Me.SpliForm.Panel2.SuspendLayout()
        Me.SpliForm.SuspendLayout()
        Me.SpliBottom.Panel2.SuspendLayout()
        Me.SpliBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'SpliForm
        '
        Me.SpliForm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SpliForm.Panel1.Controls.Add(Me.FlTreeMult)
        Me.SpliForm.Size = New System.Drawing.Size(372, 386)
        Me.SpliForm.SplitterDistance = 336
        '
        'SpliBottom
        '
        Me.SpliBottom.Size = New System.Drawing.Size(368, 42)
        Me.SpliBottom.SplitterDistance = 186
        '
        'FlTreeMult
        '
        Me.FlTreeMult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlTreeMult.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FlTreeMult.Location = New System.Drawing.Point(0, 0)
        Me.FlTreeMult.Name = "FlTreeMult"
        Me.FlTreeMult.Size = New System.Drawing.Size(368, 332)
        Me.FlTreeMult.TabIndex = 8
        '
        'forFlMult
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(372, 386)
        Me.Name = "forFlMult"
        Me.Text = "文件分类——复选窗"
        Me.SpliForm.Panel1.ResumeLayout(False)
        Me.SpliForm.Panel2.ResumeLayout(False)
        Me.SpliForm.ResumeLayout(False)
        Me.SpliBottom.Panel2.ResumeLayout(False)
        Me.SpliBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FlTreeMult As cjTreeMult

End Class
