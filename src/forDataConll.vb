' Dialog form that lets the user pick, add, rename, remove and password-protect data sets, held as
' rows of a two-column string array with the name in column 0 and the folder path in column 1. The
' button handlers edit or rebuild that array, then refill the combo box through Comboadd. Each
' selection change goes through combSjj_SelectedIndexChanged, which prompts for the set's password
' if it has one before accepting the row into zn_CurIndex. zn_CurIndex is the shared state, and -1
' means no row is accepted, which makes the form refuse to close. Confirming or closing runs
' z_FormClosing, which makes sure the chosen folder holds a data set and then saves the list with
' the auto-select flag.
Imports System.ComponentModel
Imports System.IO

Public Class forDataConll

    ''' <summary>
    ''' Index of the row last accepted by the selection handler, or -1 when none is accepted; the
    ''' handler compares against it to tell real changes from programmatic ones.
    ''' </summary>
    Private zn_CurIndex As Integer = 0
    Private _aDataConll As String(,)
    Public Property za_DataConll() As Array
        Get
            Return _aDataConll
        End Get
        Set(ByVal value As Array)
            _aDataConll = value
        End Set
    End Property

    Public Sub New(ByVal arrDataConll As Array, ByVal nDataConllChoice As Integer, _
            ByVal nIndex As Integer)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        _aDataConll = arrDataConll
        ' Set before Comboadd so that selecting nIndex there equals zn_CurIndex and the selection
        ' handler exits without a prompt; if nIndex is past the last row, Comboadd clamps it, the
        ' values differ and the prompt runs.
        zn_CurIndex = nIndex

        Comboadd(zn_CurIndex)
        checSeleSjj.Visible = False
        CjEditBox1.Visible = False
    End Sub

    Private Sub forDataConll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HelpProvider1.SetHelpKeyword(Me, "43")
        ' The password of the currently active data set decides whether the auto-select checkbox
        ' can be used.
        Me.z_checkEnabled(claPubuni2.PassWord)
        Me.butCancel.Text = "关闭"
    End Sub

    ''' <summary>
    ''' Appends every row's name without clearing first, so callers clear the list themselves; then
    ''' selects nValue clamped to the last row, e.g. 3 rows and nValue 5 selects index 2, and an
    ''' empty array selects -1.
    ''' </summary>
    Protected Sub Comboadd(ByVal nValue As Integer)
        Dim i As Integer
        For i = 0 To za_DataConll.GetLength(0) - 1
            combSjj.Items.Add(za_DataConll(i, 0))
        Next

        If nValue > za_DataConll.GetLength(0) - 1 Then nValue = za_DataConll.GetLength(0) - 1
        combSjj.SelectedIndex = nValue
    End Sub
    ''' <summary>
    ''' An empty password leaves the checkbox enabled; any other value unchecks and disables it, so
    ''' a protected set is never saved with the box ticked.
    ''' </summary>
    Private Sub z_checkEnabled(ByVal cPassWord As String)
        If cPassWord = "" Then
            checSeleSjj.Enabled = True
        Else
            checSeleSjj.Checked = False
            checSeleSjj.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Returns False, keeping the form open, when nothing is selected, or when the folder holds no
    ''' data set and the user declines or creation fails; otherwise it saves the whole list with the
    ''' selected index.
    ''' </summary>
    Private Function z_FormClosing() As Boolean
        Dim cDtPath As String
        Dim nIndex As Integer = combSjj.SelectedIndex
        If nIndex = -1 Then
            MessageBox.Show("没有选择‘数据集’！", "提示")
            Return False
        End If
        cDtPath = za_DataConll(nIndex, 1)
        If modDataConll.DTConllExist(cDtPath) = False Then
            If MessageBox.Show("数据集路径：" & cDtPath & vbCrLf & vbCrLf & _
                    "在该路径中没有数据集，是否新建数据集？", "提示", _
                    MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                If modDataConll.CreateDTConll(cDtPath) = False Then Return False
            Else
                Return False
            End If
        End If

        ' A ticked checkbox is stored as "0", an unticked one as "1".
        Dim cIfAutoLogin As String
        If Me.checSeleSjj.Checked = True Then
            cIfAutoLogin = "0"
        Else
            cIfAutoLogin = "1"
        End If

        modDataConll.SaveDataConll(cIfAutoLogin, nIndex, za_DataConll, 2)
        Return True
    End Function
    Private Sub forDataConll_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        Help.ShowHelp(Me, "ZalvofenHelp.chm", HelpNavigator.TopicId, "43")
    End Sub

#Region "Button"
    Private Sub butEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEdit.Click
        Dim nIndex As Integer = combSjj.SelectedIndex
        If nIndex = -1 Then
            MessageBox.Show("没有选择‘数据集’！", "提示")
            Exit Sub
        End If
        Dim cCipanName As String = za_DataConll(nIndex, 0)
        Dim cCipanPath As String = za_DataConll(nIndex, 1)

        Dim iForm As New forDataConll_1(1, cCipanName, cCipanPath)
        Dim x_Result As DialogResult = iForm.ShowDialog

        If x_Result = Windows.Forms.DialogResult.OK Then
            Dim cNewName As String = iForm.CjTextBox1.Text.Trim
            Dim cNewPath As String = iForm.CjFolderBrowser1.texDirectory.Text.Trim

            ' A path change needs no combo refresh because the combo shows only names.
            If za_DataConll(nIndex, 1) <> cNewPath Then
                za_DataConll(nIndex, 1) = cNewPath
            End If

            If za_DataConll(nIndex, 0) <> cNewName Then
                za_DataConll(nIndex, 0) = cNewName
                ' The list is rebuilt to show the new name, reselecting the same row.
                combSjj.Items.Clear()
                Comboadd(nIndex)
            End If

        End If
    End Sub

    Private Sub butCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCreate.Click
        Dim nIndex As Integer = combSjj.SelectedIndex
        Dim iForm As forDataConll_1 = New forDataConll_1(2, "", "")
        Dim x_Result As DialogResult = iForm.ShowDialog

        If x_Result = Windows.Forms.DialogResult.OK Then
            Dim cNewName As String = iForm.CjTextBox1.Text.Trim
            Dim cNewPath As String = iForm.CjFolderBrowser1.texDirectory.Text.Trim
            '[原数据集索引号][数据集名称(0)或数据文件路径(1)]
            Dim aDataConllt As String(,)
            ' ReDim Preserve can only resize the last dimension, so a copy is kept and the rows
            ' are copied into a new array; New String(nCount, 1) has upper bound nCount, giving
            ' one extra row for the new data set.
            aDataConllt = za_DataConll.Clone

            Dim i As Integer, nCount As Integer = aDataConllt.GetLength(0)
            _aDataConll = (New String(nCount, 1) {})
            For i = 0 To nCount - 1
                za_DataConll(i, 0) = aDataConllt(i, 0)
                za_DataConll(i, 1) = aDataConllt(i, 1)
            Next
            za_DataConll(nCount, 0) = cNewName
            za_DataConll(nCount, 1) = cNewPath

            combSjj.Items.Clear()
            ' Selecting the new row differs from zn_CurIndex, so it passes through the selection
            ' handler's password check.
            Comboadd(nCount)
        End If

    End Sub

    Private Sub butDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDelete.Click
        ' At least two rows must exist, so the list never becomes empty.
        If za_DataConll.GetLength(0) <= 1 Then
            MessageBox.Show("不能唯一的‘数据集’！", "提示", MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim nIndex As Integer = combSjj.SelectedIndex
        If nIndex = -1 Then
            MessageBox.Show("没有选择‘数据集’！", "提示")
            Exit Sub
        End If

        Dim aDataConllt As String(,)
        Dim cTextRadio(1) As String
        cTextRadio(0) = "将当前数据集从列表中删除。"
        cTextRadio(1) = "将当前数据集从列表中删除，并删除所有数据。"

        Dim iForm As New forCommRadio(cTextRadio, "提示", "", 0)
        Dim x_Result As DialogResult = iForm.ShowDialog
        If x_Result <> DialogResult.OK Then Exit Sub
        ' zn_Index is the chosen option: 0 removes only the list entry, 1 also deletes the folder.
        If iForm.zn_Index < 0 Then Exit Sub

        Dim cThrowPath As String = za_DataConll(nIndex, 1)
        ' If the row being removed is the one the open global connection uses, that connection is
        ' closed and released before anything is deleted.
        If dllLihe_cj.modGlobal.shaDataConllPath = cThrowPath AndAlso Not dllLihe_cj.modGlobal.zo_JLConnObj Is Nothing Then
            dllLihe_cj.modGlobal.zo_JLConnObj.Close()
            dllLihe_cj.modGlobal.zo_JLConnObj = Nothing
        End If

        If iForm.zn_Index = 1 Then
            If Directory.Exists(cThrowPath) Then
                If MessageBox.Show(cTextRadio(1) & vbCrLf & vbCrLf & cThrowPath & vbCrLf & _
                        "注意：此删除操作是将该文件夹从操作系统中彻底删除，不进回收站！", _
                        "提示2", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Try
                        ' Recursive delete; on failure the error is shown, but the row is still
                        ' removed from the list below.
                        Directory.Delete(cThrowPath, True)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message.ToString, "删除文件夹操作有误：", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Else
                    ' Declining the permanent delete cancels the whole removal, the list entry
                    ' included.
                    Exit Sub
                End If
            End If
        End If

        '[原数据集索引号][数据集名称(0)或数据文件路径(1)]
        aDataConllt = za_DataConll.Clone

        Dim i As Integer, j As Integer
        Dim nCount As Integer = aDataConllt.GetLength(0)
        ' Upper bound nCount - 2 gives nCount - 1 rows; e.g. with 3 rows and nIndex 1, rows 0 and
        ' 2 are copied to positions 0 and 1, with j as the read position and i as the write
        ' position.
        _aDataConll = (New String(nCount - 1 - 1, 1) {})
        i = 0
        For j = 0 To nCount - 1
            If j <> nIndex Then
                za_DataConll(i, 0) = aDataConllt(j, 0)
                za_DataConll(i, 1) = aDataConllt(j, 1)
                i = i + 1
            End If
        Next

        ' The admitted data set is gone, so the entry now at 0 is admitted only through its password.
        zn_CurIndex = -1
        combSjj.Items.Clear()
        ' Row 0 differs from -1, so the selection handler prompts for row 0's password if it has
        ' one.
        Comboadd(0)
    End Sub

    Private Sub butModiMm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butModiMm.Click
        Dim nIndex As Integer = combSjj.SelectedIndex
        If nIndex = -1 Then
            MessageBox.Show("没有选择‘数据集’！", "提示")
            Exit Sub
        End If
        Dim path As String = za_DataConll(nIndex, 1)
        ' The stored password is looked up by folder path, so it belongs to the data set, not to
        ' the list row.
        Dim passWordt As String = claPubuni2.GetPassWord(path)

        Dim iForm As forPassWord = New forPassWord(passWordt, "", 1)
        Dim x_Result As DialogResult = iForm.ShowDialog
        If x_Result <> Windows.Forms.DialogResult.OK Then Exit Sub

        Dim cNewPassw As String = iForm.texPassWord.Text.Trim
        If cNewPassw <> passWordt Then
            claPubuni2.PutPassWord(cNewPassw, path)
            Me.z_checkEnabled(cNewPassw)
            ' The in-memory password is updated only when the edited set is the active one,
            ' keeping later checks in step with what was stored.
            If dllLihe_cj.modGlobal.shaDataConllPath = path Then
                claPubuni2.PassWord = cNewPassw
            End If
        End If
    End Sub

    Private Sub butConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConfirm.Click
        If z_FormClosing() = True Then
            Me.z_close(1)
        End If
    End Sub
#End Region

#Region "Form"
    Private Sub combSjj_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combSjj.SelectedIndexChanged
        ' Programmatic selections equal to zn_CurIndex, including the re-selection done below, end
        ' here, so a password is asked for only on a real change.
        If zn_CurIndex = combSjj.SelectedIndex Then Exit Sub

        Dim cPassWord As String
        ' A one-row copy of the selected entry is what the password dialog receives.
        Dim nIndex As Integer, aDataConll1 As String(,) = (New String(0, 1) {})
        nIndex = combSjj.SelectedIndex
        aDataConll1(0, 0) = za_DataConll(nIndex, 0)
        aDataConll1(0, 1) = za_DataConll(nIndex, 1)
        cPassWord = claPubuni2.GetPassWord(aDataConll1(0, 1))

        Dim x_Result As DialogResult
        If cPassWord = "" Then
            ' A set with no password is accepted without a prompt.
            x_Result = DialogResult.OK
        Else
            Dim iForm As forStartPW = New forStartPW(0, aDataConll1, 2)
            x_Result = iForm.ShowDialog
            cPassWord = iForm.texMm.Text.Trim
        End If

        If x_Result = DialogResult.OK Then
            zn_CurIndex = combSjj.SelectedIndex
            ' cPassWord holds the typed password, so a protected set leaves automatic selection disabled.
            Me.z_checkEnabled(cPassWord)
        Else
            ' After a delete, zn_CurIndex is -1: the selection is cleared and closing is blocked.
            If zn_CurIndex > combSjj.Items.Count - 1 Then
                zn_CurIndex = -1
            End If
            ' Restoring the previous index re-enters this handler, which now exits at the first
            ' check because the index equals zn_CurIndex.
            combSjj.SelectedIndex = zn_CurIndex
        End If
    End Sub

    Private Sub forDataConll_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is refused whenever no row has been accepted, and otherwise whenever
        ' z_FormClosing fails, so every close goes through validation and save.
        If zn_CurIndex = -1 Then
            MessageBox.Show("没有选择‘数据集’！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
        Else
            If z_FormClosing() = False Then
                e.Cancel = True
            End If
        End If
    End Sub
#End Region

End Class
