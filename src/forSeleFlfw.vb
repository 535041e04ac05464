' Shows a dialog where the user ticks file categories in a multi-select tree. The constructor
' loads rows from table wj2 that belong to the given bmc and have a non-empty wjfl, and passes
' them to the tree with the incoming category list joined by commas. If the tree ends up empty,
' the Shown handler closes the dialog with DialogResult.No. After confirmation, the caller reads
' z_GetFlfw_m, which returns the ticked categories one per CRLF-separated line.
Imports dllLihe_cj
Imports VelnoNia.claPubuni2
Imports dllCommon_cj

Public Class forSeleFlfw

    Public Sub New(ByVal nFlfw_i As Integer, ByVal cFlfw_m As String, ByVal cTitle As String, ByVal cBmc As String)
        MyBase.New()
        '该调用是设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化。
        Me.labTitle.Text = cTitle

        Dim dv As DataView = GetWj2View(cFlfw_m, cBmc)
        ' Returning here leaves the tree empty, so the Shown handler reports that no categories
        ' exist and closes the form.
        If dv Is Nothing OrElse dv.Count = 0 Then
            Return
        End If

        Dim cWjfl_jh As String = z_GetWjfl_jh(cFlfw_m)
        Me.FlTreeMult.z_New(dv, nFlExpand, cWjfl_jh, 1)
    End Sub

    Private Sub forSeleFlfw_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.HelpProvider1.SetHelpKeyword(Me, "102")
        z_CtrlsBuju_bc()
    End Sub

    Private Sub forSeleFlfw_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Me.FlTreeMult.Nodes.Count = 0 Then
            MessageBox.Show("当前项目没有设置‘文件分类’，故没有选择项。" + vbCrLf + "注：在‘信息库向导’中可设置文件分类。", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DialogResult = Windows.Forms.DialogResult.No
            Me.Close()
            Return
        End If

        ' Clears the selection so that no node starts out highlighted.
        Me.FlTreeMult.SelectedNode = Nothing
    End Sub

    Private Sub butConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConfirm.Click
        Me.z_close(1)
    End Sub

    Private Function z_GetWjfl_jh(ByVal cFlfw_m As String) As String
        Dim cArr() As String
        cArr = namArrays.StrToArr(cFlfw_m, False)
        If cArr Is Nothing OrElse cArr.Length = 0 Then
            Return ""
        End If

        Dim cTmp As String = ""
        Dim i As Integer
        For i = 0 To cArr.Length - 1
            cTmp = cTmp & cArr(i) & ","
        Next i

        ' Drops the trailing comma, so the array {"A","B"} becomes "A,B"; the length check above
        ' guarantees at least one character.
        cTmp = cTmp.Substring(0, cTmp.Length - 1)
        Return cTmp
    End Function

    Private Function GetWj2View(ByVal cFlfw_m As String, ByVal cBmc As String) As DataView
        Dim dv As DataView = Nothing
        Dim sSql_wj, cTableName_wj As String, d_wj As DataTable

        ' Doubling single quotes keeps a bmc value that contains an apostrophe inside the SQL
        ' literal.
        sSql_wj = "Select * From wj2 Where bmc='" & Replace(cBmc, "'", "''") & "' AND wjfl<>''"
        cTableName_wj = "wj2"

        d_wj = forXxkAccessQx.zo_DatumBus_0.GetXxkTable(sSql_wj, cTableName_wj)
        dv = forXxkAccessQx.zo_DatumBus_0.CreaTbView(d_wj, "flsx")
        Return dv
    End Function

    Public Function z_GetFlfw_m() As String
        Dim cFlfw_m As String = ""

        Dim cFlfw_j() As String = New String() {"", ""}

        cFlfw_j = Me.FlTreeMult.z_GetCheckedWjfl()
        ' Element 1 holds the comma-separated list of ticked categories; an empty list yields "".
        If cFlfw_j(1) = "" Then
            Return ""
        End If

        Dim cTp1, cTp2 As String
        cTp1 = namStrings.GetFgfLeft(cFlfw_j(1), ",")
        If cTp1 Is Nothing OrElse cTp1 = "" Then
            cTp1 = cFlfw_j(1)
            cTp2 = ""
        Else
            cTp2 = namStrings.GetFgfRight(cFlfw_j(1), ",")
        End If

        ' Each pass appends the left part as one item and keeps the right part as the remainder;
        ' when no left part is found, the whole remainder becomes the last item. Blank items are
        ' skipped.
        Do
            If cTp1.Trim <> "" Then
                If cFlfw_m = "" Then
                    cFlfw_m = cTp1
                Else
                    cFlfw_m = cFlfw_m & vbCrLf & cTp1
                End If
            End If

            If cTp2 Is Nothing Then
                Exit Do
            End If
            If cTp2 = "" Then
                Exit Do
            End If

            cTp1 = namStrings.GetFgfLeft(cTp2, ",")
            If cTp1 Is Nothing OrElse cTp1 = "" Then
                cTp1 = cTp2
                cTp2 = ""
            Else
                cTp2 = namStrings.GetFgfRight(cTp2, ",")
            End If
        Loop Until (False)

        Return cFlfw_m
    End Function

    Private Sub z_CtrlsBuju_bc()
        ' Only enlarged system sizes rescale the splitter; for example, 125 turns a distance of
        ' 200 into 250.
        If shaSysSizeLarge < 110 Then
            Exit Sub
        End If

        Me.SpliCont1.SplitterDistance = Me.SpliCont1.SplitterDistance * shaSysSizeLarge / 100
    End Sub

    Private Sub radForbid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radForbid.CheckedChanged
        ' CheckedChanged fires for both the radio that is cleared and the one that is set, so only
        ' the newly checked one updates the note.
        If Me.radForbid.Checked = False Then
            Exit Sub
        End If

        Me.labNote.Text = "┏ 选择禁止访问的分类（有勾表示选中）"
    End Sub

    Private Sub radiCan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radiCan.CheckedChanged
        If Me.radiCan.Checked = False Then
            Exit Sub
        End If

        Me.labNote.Text = "┏ 选择许可访问的分类（有勾表示选中）"
    End Sub
End Class
