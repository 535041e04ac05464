''' <summary>
''' A dialog for editing a list of user names. The left grid shows users from
''' forXxkAccessQx.zo_YhTable, filtered by the group picked in combYhfw, and the right grid shows
''' the chosen names held in zo_YhmcTable3. The constructor fills the group combo, sets the radio
''' buttons from nYhfw_i, and splits cYhfw_m into rows of zo_YhmcTable3. Add copies the selected
''' left rows into that table and skips names it already holds; Delete removes the selected right
''' rows. Both set zl_IsChanged, which is public like zo_YhmcTable3.
''' </summary>
Public Class forSeleYhfw
    Inherits VelnoNia.for_Model1

    Private zc_GroupId_yhfw As String = ""

    Private zo_YhmcView2 As DataView

    Public zo_YhmcTable3 As New DataTable
    Public zl_IsChanged As Boolean = False


    Public Sub New(ByVal nYhfw_i As Integer, ByVal cYhfw_m As String _
                , ByVal cTitle As String)

        MyBase.New()

        'Windows 窗体设计器支持所必需的
        Me.InitializeComponent()
        Me.labTitle.Text = cTitle

        ' Setting SelectedIndex to 0 after clearing the items raises SelectedIndexChanged, so
        ' DataGridView2 is filled with all users before the form is shown.
        z_ComGroupLoad()

        ' A value of 1 or less, including 0 and negatives, checks radiForbid; 2 or more checks
        ' radiCan.
        If nYhfw_i <= 1 Then
            Me.radiForbid.Checked = True
        Else : Me.radiCan.Checked = True
        End If
        FreshGridView3(cYhfw_m)

    End Sub

    Private Sub forSeleYhfw_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        HelpProvider1.SetHelpKeyword(Me, "102")

        Call dllLihe_cj.modGlobal.z_CtrlsBuju_Grid(Me.DataGridView2)
        Call dllLihe_cj.modGlobal.z_CtrlsBuju_Grid(Me.DataGridView3)
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
               Handles butCancel.Click

        Call Me.Close()

    End Sub

    Private Sub z_ComGroupLoad()
        Me.combYhfw.Items.Clear()
        ' Index 0 means no group filter, and item n maps to row n-1 of zo_YhzView, which the
        ' SelectedIndexChanged handler relies on.
        Me.combYhfw.Items.Add("全部用户")

        Dim drv1 As DataRowView

        For Each drv1 In forXxkAccessQx.zo_YhzView
            ' The " ." prefix is for display only, because the group id is looked up by position
            ' rather than by this text.
            Me.combYhfw.Items.Add(" ." & drv1("GroupName").ToString.Trim)
        Next

        Me.combYhfw.SelectedIndex = 0

    End Sub

    Private Sub FreshGridView2(ByVal cGroupId As String)

        Me.DataGridView2.DataMember = Nothing
        Me.DataGridView2.DataSource = Nothing
        Me.DataGridView2.DataBindings.Clear()


        Dim vFilter As String = ""
        Dim vSort As String = ""

        ' An empty id gives an empty filter, so the view shows every current row. Quotes are
        ' doubled, so O'Neil becomes GroupId='O''Neil'.
        If cGroupId.Length > 0 Then
            vFilter = "GroupId='" & cGroupId.Replace("'", "''") & "'"
        Else
            vFilter = ""
        End If

        Me.zo_YhmcView2 = New DataView(forXxkAccessQx.zo_YhTable, vFilter, vSort, DataViewRowState.CurrentRows)

        ' Only the designer's columns are shown, and the YhName column is bound by name to the
        ' view's field.
        Me.DataGridView2.AutoGenerateColumns = False
        Me.DataGridView2.Columns("YhName").DataPropertyName = "YhName"
        Me.DataGridView2.DataSource = Me.zo_YhmcView2
    End Sub

    Private Sub FreshGridView3(ByVal cYhfw_m As String)

        ' This is called only from the constructor, on the table created with the field, so the
        ' schema is built once before any rows exist.
        Me.zo_YhmcTable3.Columns.Clear()

        Dim dc As New DataColumn("YhName_3", GetType(String))   '分隔后的用户名
        Me.zo_YhmcTable3.Columns.Add(dc)

        Dim aYhmc() As String = dllCommon_cj.namArrays.StrToArr(cYhfw_m, False)
        If Not aYhmc Is Nothing Then
            If aYhmc.Length > 0 Then
                Dim i As Integer
                For i = 0 To aYhmc.Length - 1
                    Dim aRow() As String = {aYhmc(i)}
                    Me.zo_YhmcTable3.Rows.Add(aRow)
                Next
            End If
        End If
        ' Marks the loaded names as unchanged, so the initial list does not count as an edit.
        Me.zo_YhmcTable3.AcceptChanges()

        Me.DataGridView3.DataMember = Nothing
        Me.DataGridView3.DataSource = Nothing
        Me.DataGridView3.DataBindings.Clear()

        Me.DataGridView3.AutoGenerateColumns = False
        Me.DataGridView3.Columns("YhName_3").DataPropertyName = "YhName_3"
        Me.DataGridView3.DataSource = Me.zo_YhmcTable3

    End Sub

    Private Sub butConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
               Handles butConfirm.Click

        Call z_close(1)
    End Sub

    Private Sub butAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdd.Click

        If Me.DataGridView2.SelectedRows.Count <= 0 Then
            MessageBox.Show("没有在‘用户名称表’中选择‘用户名称’！")
            Exit Sub
        End If


        ' The starting count lets zl_IsChanged be set only when at least one new row was added. If
        ' every selected name was a duplicate, the flag stays as it was.
        Dim nRowCount As Integer = Me.zo_YhmcTable3.Rows.Count
        Dim aRow(0) As String
        Dim tsMsg As String = ""
        For Each row1 As DataGridViewRow In Me.DataGridView2.SelectedRows
            Dim cYhmc1 As String = row1.Cells("YhName").Value.Trim
            ' The duplicate test is an exact match on the trimmed name. If "Li" is already listed,
            ' selecting "Li" again adds it to tsMsg instead of to the table.
            Dim dr1() As DataRow = zo_YhmcTable3.Select("YhName_3='" & cYhmc1.Replace("'", "''") & "'")
            If dr1 Is Nothing OrElse dr1.Length = 0 Then
                aRow(0) = cYhmc1
                ' Rows.Add copies the array's values into a new row, so aRow can be reused on each
                ' pass.
                Call zo_YhmcTable3.Rows.Add(aRow)
            Else : tsMsg += cYhmc1 & vbCrLf
            End If
        Next
        If tsMsg <> "" Then
            MessageBox.Show("由于以下‘用户名称’在‘用户范围’栏中已经有了，没有重复添加：" & vbCrLf _
                             & tsMsg, "提示")
        End If

        If Me.zo_YhmcTable3.Rows.Count > nRowCount Then
            Me.zl_IsChanged = True
            Call Me.zo_YhmcTable3.AcceptChanges()
        End If
    End Sub

    Private Sub butDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
               Handles butDel.Click

        If Me.DataGridView3.SelectedRows.Count <= 0 Then
            MessageBox.Show("没有在‘用户范围’栏中选择要删除的‘用户名称’！")
            Exit Sub
        End If

        For Each row1 As DataGridViewRow In Me.DataGridView3.SelectedRows
            ' Delete only marks each row as deleted; the AcceptChanges below then removes those
            ' rows from zo_YhmcTable3.
            CType(row1.DataBoundItem, DataRowView).Delete()
        Next
        Me.zl_IsChanged = True
        Call Me.zo_YhmcTable3.AcceptChanges()

    End Sub

    Private Sub combYhfw_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combYhfw.SelectedIndexChanged
        Dim nIndex As Integer = Me.combYhfw.SelectedIndex
        ' Index 0 ("全部用户") clears the group id, so FreshGridView2 lists every user.
        If nIndex = 0 Then
            Me.zc_GroupId_yhfw = ""
        Else
            Me.zc_GroupId_yhfw = modXxkAccessQx.z_GetGroupId(forXxkAccessQx.zo_YhzView, nIndex - 1)
        End If

        Call Me.FreshGridView2(Me.zc_GroupId_yhfw)
    End Sub

End Class
