<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class for_Model1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cjLine1 = New System.Windows.Forms.Label()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.butConfirm = New dllLihe_cj.cjButton()
        Me.butCancel = New dllLihe_cj.cjButton()
        Me.SuspendLayout()
        '
        'cjLine1
        '
        Me.cjLine1.BackColor = System.Drawing.Color.White
        Me.cjLine1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cjLine1.Enabled = False
        Me.cjLine1.Location = New System.Drawing.Point(9, 216)
        Me.cjLine1.Name = "cjLine1"
        Me.cjLine1.Size = New System.Drawing.Size(392, 2)
        Me.cjLine1.TabIndex = 3
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "SlwlmmHelp.chm"
        '
        'butConfirm
        '
        Me.butConfirm.Location = New System.Drawing.Point(126, 231)
        Me.butConfirm.Name = "butConfirm"
        Me.butConfirm.Size = New System.Drawing.Size(75, 23)
        Me.butConfirm.TabIndex = 4
        Me.butConfirm.Text = "确认"
        Me.butConfirm.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.Location = New System.Drawing.Point(207, 231)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(75, 23)
        Me.butCancel.TabIndex = 5
        Me.butCancel.Text = "取消"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'for_Model1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 266)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.butConfirm)
        Me.Controls.Add(Me.cjLine1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "for_Model1"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "for_Model1"
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents cjLine1 As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Protected WithEvents butConfirm As dllLihe_cj.cjButton
    Protected WithEvents butCancel As dllLihe_cj.cjButton
End Class
