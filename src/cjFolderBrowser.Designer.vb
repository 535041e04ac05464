<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cjFolderBrowser
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.texDirectory = New dllLihe_cj.cjTextBox
        Me.butBrower = New dllLihe_cj.cjButton
        Me.SuspendLayout()
        '
        'texDirectory
        '
        Me.texDirectory.Location = New System.Drawing.Point(0, 0)
        Me.texDirectory.Name = "texDirectory"
        Me.texDirectory.Size = New System.Drawing.Size(300, 21)
        Me.texDirectory.TabIndex = 0
        '
        'butBrower
        '
        Me.butBrower.Location = New System.Drawing.Point(306, 0)
        Me.butBrower.Name = "butBrower"
        Me.butBrower.Size = New System.Drawing.Size(53, 23)
        Me.butBrower.TabIndex = 1
        Me.butBrower.Text = "浏览"
        Me.butBrower.UseVisualStyleBackColor = True
        '
        'cjFolderBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.butBrower)
        Me.Controls.Add(Me.texDirectory)
        Me.Name = "cjFolderBrowser"
        Me.Size = New System.Drawing.Size(360, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents texDirectory As dllLihe_cj.cjTextBox
    Public WithEvents butBrower As dllLihe_cj.cjButton

End Class
