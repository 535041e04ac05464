Option Strict Off
Option Explicit On
Imports dllLihe_cj.modGlobal
Imports dllLihe_cj.claPubunit
Public Class forFlMult
    Inherits for_Mod1

    Dim zn_Width As Integer = 0
    Dim zn_Height As Integer = 0

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New(ByVal oWj2View As DataView, ByVal cWjfl_jh As String)
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        Dim nfontsize As Single
        ' Font size has a floor of 10: a setting of 9 gives 10, while 12 stays 12.
        nfontsize = IIf(claPubunit.cjFontSize < 10.0!, 10.0!, claPubunit.cjFontSize)
        Me.FlTreeMult.Font = New Font(claPubunit.cjFontType, nfontsize)
        Me.FlTreeMult.z_New(oWj2View, claPubuni2.nFlExpand, cWjfl_jh)
        '
        '在 InitializeComponent() 调用之后添加任何初始化
    End Sub

#End Region
    Private Sub forFlMult_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.HelpProvider1.SetHelpKeyword(Me, "13")
    End Sub

    Private Sub forFlMult_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If FlTreeMult.Nodes.Count = 0 Then
            MessageBox.Show("当前项目没有设置‘文件分类’，故没有选择项。" & vbCrLf & "注：在‘信息库向导’中可设置文件分类。", _
             "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' DialogResult is set to No before closing, so the caller can tell an empty category
            ' tree apart from a plain cancel.
            ' Mono closes (so disposes) a modal dialog as soon as its DialogResult is set; in Shown that
            ' is before ShowDialog's loop starts, which then fails with the caller's: both wait for it.
            Me.BeginInvoke(New MethodInvoker(Sub()
                                                 Me.DialogResult = Windows.Forms.DialogResult.No
                                                 Me.Close()
                                             End Sub))
        Else
            ' Clears any selection the tree may have set while loading, so no node starts
            ' selected.
            FlTreeMult.SelectedNode = Nothing
        End If
    End Sub
    Private Sub forFlMult_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The form disposes itself on close, so an instance cannot be shown again.
        Me.Dispose()
    End Sub
    Private Sub forFlMult_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed

    End Sub
    Private Sub forFlMult_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        System.Windows.Forms.Help.ShowHelp(Me, "ZalvofenHelp.chm", HelpNavigator.TopicId, "13")
    End Sub
    Private Sub forFlMult_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Private Sub butConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConfirm.Click
        Me.z_close(1)
    End Sub
End Class
