<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class for_Mod1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.SpliForm = New System.Windows.Forms.SplitContainer
        Me.SpliBottom = New System.Windows.Forms.SplitContainer
        Me.butCancel = New dllLihe_cj.cjButton
        Me.butConfirm = New dllLihe_cj.cjButton
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SpliForm.Panel2.SuspendLayout()
        Me.SpliForm.SuspendLayout()
        Me.SpliBottom.Panel2.SuspendLayout()
        Me.SpliBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'SpliForm
        '
        Me.SpliForm.BackColor = System.Drawing.Color.Transparent
        Me.SpliForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpliForm.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SpliForm.IsSplitterFixed = True
        Me.SpliForm.Location = New System.Drawing.Point(0, 0)
        Me.SpliForm.Name = "SpliForm"
        Me.SpliForm.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SpliForm.Panel1
        '
        Me.SpliForm.Panel1.BackColor = System.Drawing.Color.Transparent
        '
        'SpliForm.Panel2
        '
        Me.SpliForm.Panel2.Controls.Add(Me.SpliBottom)
        Me.SpliForm.Panel2MinSize = 46
        Me.SpliForm.Size = New System.Drawing.Size(252, 166)
        Me.SpliForm.SplitterDistance = 116
        Me.SpliForm.TabIndex = 0
        Me.SpliForm.TabStop = False
        '
        'SpliBottom
        '
        Me.SpliBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpliBottom.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SpliBottom.IsSplitterFixed = True
        Me.SpliBottom.Location = New System.Drawing.Point(0, 0)
        Me.SpliBottom.Name = "SpliBottom"
        '
        'SpliBottom.Panel2
        '
        Me.SpliBottom.Panel2.Controls.Add(Me.butCancel)
        Me.SpliBottom.Panel2.Controls.Add(Me.butConfirm)
        Me.SpliBottom.Size = New System.Drawing.Size(252, 46)
        Me.SpliBottom.SplitterDistance = 70
        Me.SpliBottom.TabIndex = 0
        Me.SpliBottom.TabStop = False
        '
        'butCancel
        '
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(84, 11)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(75, 23)
        Me.butCancel.TabIndex = 0
        Me.butCancel.Text = "取消"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'butConfirm
        '
        Me.butConfirm.Location = New System.Drawing.Point(3, 11)
        Me.butConfirm.Name = "butConfirm"
        Me.butConfirm.Size = New System.Drawing.Size(75, 23)
        Me.butConfirm.TabIndex = 1
        Me.butConfirm.Text = "确认"
        Me.butConfirm.UseVisualStyleBackColor = True
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "ZalvofenHelp.chm"
        '
        'for_Mod1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(252, 166)
        Me.Controls.Add(Me.SpliForm)
        Me.HelpButton = True
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "for_Mod1"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "for_Mod1"
        Me.SpliForm.Panel2.ResumeLayout(False)
        Me.SpliForm.ResumeLayout(False)
        Me.SpliBottom.Panel2.ResumeLayout(False)
        Me.SpliBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.SpliBottom.Panel2MinSize = 178

    End Sub
    Protected Friend WithEvents SpliForm As System.Windows.Forms.SplitContainer
    Protected Friend WithEvents SpliBottom As System.Windows.Forms.SplitContainer
    Protected Friend WithEvents butCancel As dllLihe_cj.cjButton
    Protected Friend WithEvents butConfirm As dllLihe_cj.cjButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
