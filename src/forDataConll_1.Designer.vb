<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class forDataConll_1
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
        Me.CjEditBox1 = New dllLihe_cj.cjEditBox
        Me.CjLabel2 = New dllLihe_cj.cjLabel
        Me.CjLabel1 = New dllLihe_cj.cjLabel
        Me.CjTextBox1 = New dllLihe_cj.cjTextBox
        Me.CjFolderBrowser1 = New VelnoNia.cjFolderBrowser
        Me.SpliForm.Panel1.SuspendLayout()
        Me.SpliForm.Panel2.SuspendLayout()
        Me.SpliForm.SuspendLayout()
        Me.SpliBottom.Panel2.SuspendLayout()
        Me.SpliBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'SpliForm
        '
        Me.SpliForm.Panel1.Controls.Add(Me.CjEditBox1)
        Me.SpliForm.Panel1.Controls.Add(Me.CjLabel2)
        Me.SpliForm.Panel1.Controls.Add(Me.CjLabel1)
        Me.SpliForm.Panel1.Controls.Add(Me.CjTextBox1)
        Me.SpliForm.Panel1.Controls.Add(Me.CjFolderBrowser1)
        Me.SpliForm.Size = New System.Drawing.Size(454, 276)
        Me.SpliForm.SplitterDistance = 226
        '
        'SpliBottom
        '
        Me.SpliBottom.Size = New System.Drawing.Size(454, 46)
        Me.SpliBottom.SplitterDistance = 272
        '
        'CjEditBox1
        '
        Me.CjEditBox1.DetectUrls = False
        Me.CjEditBox1.Location = New System.Drawing.Point(13, 112)
        Me.CjEditBox1.Name = "CjEditBox1"
        Me.CjEditBox1.ReadOnly = True
        Me.CjEditBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.CjEditBox1.ShowSelectionMargin = True
        Me.CjEditBox1.Size = New System.Drawing.Size(430, 96)
        Me.CjEditBox1.TabIndex = 22
        Me.CjEditBox1.Text = "说明：" & Global.Microsoft.VisualBasic.ChrW(10) & "    ""数据集""是本软件管理数据的独立单元，在""数据集路径""中存放数据库文件和其管辖的链接文件（附件），即" & _
            "存放当前用户管理的全部数据和文件。"
        '
        'CjLabel2
        '
        Me.CjLabel2.AutoSize = True
        Me.CjLabel2.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel2.Location = New System.Drawing.Point(11, 53)
        Me.CjLabel2.Name = "CjLabel2"
        Me.CjLabel2.Size = New System.Drawing.Size(65, 12)
        Me.CjLabel2.TabIndex = 21
        Me.CjLabel2.Text = "数据集路径"
        '
        'CjLabel1
        '
        Me.CjLabel1.AutoSize = True
        Me.CjLabel1.BackColor = System.Drawing.Color.Transparent
        Me.CjLabel1.Location = New System.Drawing.Point(11, 23)
        Me.CjLabel1.Name = "CjLabel1"
        Me.CjLabel1.Size = New System.Drawing.Size(65, 12)
        Me.CjLabel1.TabIndex = 20
        Me.CjLabel1.Text = "数据集名称"
        '
        'CjTextBox1
        '
        Me.CjTextBox1.Location = New System.Drawing.Point(82, 19)
        Me.CjTextBox1.Name = "CjTextBox1"
        Me.CjTextBox1.Size = New System.Drawing.Size(240, 21)
        Me.CjTextBox1.TabIndex = 19
        '
        'CjFolderBrowser1
        '
        Me.CjFolderBrowser1.BackColor = System.Drawing.Color.Transparent
        Me.CjFolderBrowser1.Location = New System.Drawing.Point(82, 48)
        Me.CjFolderBrowser1.Name = "CjFolderBrowser1"
        Me.CjFolderBrowser1.Size = New System.Drawing.Size(361, 24)
        Me.CjFolderBrowser1.TabIndex = 18
        '
        'forDataConll_1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(454, 276)
        Me.Name = "forDataConll_1"
        Me.Text = "编辑 or 新建 ""数据集"""
        Me.SpliForm.Panel1.ResumeLayout(False)
        Me.SpliForm.Panel1.PerformLayout()
        Me.SpliForm.Panel2.ResumeLayout(False)
        Me.SpliForm.ResumeLayout(False)
        Me.SpliBottom.Panel2.ResumeLayout(False)
        Me.SpliBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CjEditBox1 As dllLihe_cj.cjEditBox
    Friend WithEvents CjLabel2 As dllLihe_cj.cjLabel
    Friend WithEvents CjLabel1 As dllLihe_cj.cjLabel
    Friend WithEvents CjTextBox1 As dllLihe_cj.cjTextBox
    Friend WithEvents CjFolderBrowser1 As cjFolderBrowser
End Class
