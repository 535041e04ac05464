' Dialog that collects a dataset name and folder, titled for editing or creating by the mode
' passed in, and validates both on confirm before closing. Confirming rejects an empty name or
' path, a path under the Program Files folder, and a folder that fails DirWriteOk; only then does
' it close the shared zo_JLConnObj connection and call z_close(1). AppType and DtConllPath keep
' the constructor's mode and original folder, and DtConllPath is not updated from the edited path.
Option Strict Off
Option Explicit On
Imports dllLihe_cj.modGlobal
Imports dllLihe_cj.claPubunit
Imports dllCommon_cj.namEnvironment
Public Class forDataConll_1
    Inherits for_Mod1
    Public AppType As Integer
    Public DtConllPath As String = ""
#Region " Windows 窗体设计器生成的代码 "

    ''' <summary>
    ''' nAppType 1 sets the edit title and 2 the new-dataset title; any other value keeps the
    ''' designer's title but is still stored.
    ''' </summary>
    Public Sub New(ByVal nAppType As Integer, ByVal cName As String, ByVal cDirectory As String)
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        Select Case nAppType
            Case 1
                Me.Text = "编辑当前数据集"
            Case 2
                Me.Text = "新建数据集"
        End Select
        Me.AppType = nAppType
        Me.CjTextBox1.Text = cName
        Me.CjFolderBrowser1.texDirectory.Text = cDirectory
        Me.DtConllPath = cDirectory

        '在 InitializeComponent() 调用之后添加任何初始化
    End Sub

#End Region
    Private Sub forDataConll_1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.HelpProvider1.SetHelpKeyword(Me, "43")
    End Sub
    Private Sub forDataConll_1_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        System.Windows.Forms.Help.ShowHelp(Me, "ZalvofenHelp.chm", HelpNavigator.TopicId, "43")
    End Sub
    Private Sub butConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConfirm.Click
        Dim cPath As String
        Dim cProgramfiles As String
        Dim cDataName As String
        '
        cPath = Me.CjFolderBrowser1.texDirectory.Text.Trim
        cDataName = Me.CjTextBox1.Text.Trim
        ' Both values were trimmed, so a name of only spaces counts as empty.
        If cDataName = "" OrElse cPath.Length = 0 Then
            MessageBox.Show("‘数据集名称’或‘数据集路径’不能为空值！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            '本程序要求"数据集路径"的选择合乎要求: 1>不能以C:\Program Files系统默认的"程序文件"的位置开始命名: 2> 确保该路径对所有用户开放
            '----注1: 2>对第三方程序开发而保留, 当前程序将启动位置定位于"Program Files"下,可能为绝对权限，故特做此限制，可以取消！
            cProgramfiles = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles)
            ' Case-insensitive prefix match: with Program Files at "C:\Program Files", the path
            ' "c:\program files (x86)\data" is also rejected.
            If cProgramfiles <> "" AndAlso cPath.StartsWith(cProgramfiles, StringComparison.CurrentCultureIgnoreCase) Then
                MessageBox.Show("不能以系统默认的安装程序路径或其子目录作为‘数据集路径’！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            '----注2: 本程序不考虑“控制面板/用户帐户”设置，若还有限制，亦请将程序定位到可写位置！
            If Not DirWriteOk(cPath, True) Then
                '----注3：若无“写的权限”，请在“数据集路径”选择一个有“写的权限”的位置.
                Exit Sub
            End If
            '
            If zo_JLConnObj IsNot Nothing Then
                ' Closed and set to Nothing before z_close, so a later IsNot Nothing check finds
                ' no connection left open.
                zo_JLConnObj.Close()
                zo_JLConnObj = Nothing
            End If
            '
            z_close(1)
        End If
    End Sub
End Class
