''' <summary>
''' Lets the user move active users into or out of one group, holding the result in two in-memory
''' tables that this form never writes back. The constructor stores the group id and loads both
''' tables: zo_YhmcTable2 holds active users outside the group and feeds DataGridView2, while
''' zo_YhmcTable3 holds the group's own active users and feeds DataGridView3. The add and delete
''' buttons copy the selected rows into the other table and then delete the same names from the
''' source table. Each move first passes z_XxkQx_Modi, which refuses any move that would empty the
''' "Unlimited" group, called the administrator group in its messages. zl_IsChanged records whether
''' anything moved, and it and both tables are public, so code outside the form can read them.
''' </summary>
Public Class forYhzYhfw

    ''' <summary>
    ''' Id of the group being edited; both load queries and the administrator check compare against
    ''' it.
    ''' </summary>
    Private zc_GroupId As String
    Public zo_YhmcTable2 As DataTable
    Public zo_YhmcTable3 As DataTable
    Public zl_IsChanged As Boolean = False

    Public Sub New(ByVal GroupName As String, ByVal cGroupId As String)
        
        ' 此调用是设计器所必需的。
        InitializeComponent()
        
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        labTitle.Text &= GroupName
        ' Must be set before the two refresh calls, because their queries read this field rather
        ' than their parameter.
        zc_GroupId = cGroupId
        FreshGridView2(cGroupId)
        FreshGridView3(cGroupId)
    End Sub

    Private Sub forYhzYhfw_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dllLihe_cj.modGlobal.z_CtrlsBuju_Grid(Me.DataGridView2)
        dllLihe_cj.modGlobal.z_CtrlsBuju_Grid(Me.DataGridView3)
    End Sub
    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        zl_IsChanged = False
        Me.Close()
    End Sub

    Private Sub FreshGridView2(ByVal cGroupId As String)
        Dim gcc_Sql As String
        ' Quotes in the id are doubled to keep the SQL literal intact, and IsForbid_i=0 keeps
        ' forbidden users out of both lists.
        gcc_Sql = "Select a.YhName, b.GroupName, a.GroupId From YhCode a Left Outer Join YhzCode b On a.GroupId = b.GroupId " & _
                  "Where a.GroupId<>'" & Replace(zc_GroupId, "'", "''") & "' AND a.IsForbid_i=0"
        zo_YhmcTable2 = forXxkAccessQx.zo_DatumBus_0.GetXxkTable(gcc_Sql, "YhmcTable2")

        DataGridView2.DataMember = Nothing
        DataGridView2.DataSource = Nothing
        DataGridView2.DataBindings.Clear()
        DataGridView2.AutoGenerateColumns = False
        DataGridView2.Columns.Item("YhName_2").DataPropertyName = "YhName"
        DataGridView2.Columns.Item("Yhzmc_2").DataPropertyName = "GroupName"
        DataGridView2.DataSource = zo_YhmcTable2

    End Sub

    Private Sub FreshGridView3(ByVal cGroupId As String)
        Dim gcc_Sql As String
        gcc_Sql = "Select a.YhName, b.GroupName, a.GroupId From YhCode a Left Outer Join YhzCode b On a.GroupId = b.GroupId " & _
                  "Where a.GroupId='" & Replace(zc_GroupId, "'", "''") & "' AND a.IsForbid_i=0"
        zo_YhmcTable3 = forXxkAccessQx.zo_DatumBus_0.GetXxkTable(gcc_Sql, "YhmcTable3")
        ' Members of this group show no group name, so the column is blanked on every loaded row.
        For Each gco_Row As DataRow In zo_YhmcTable3.Rows
            gco_Row.Item("GroupName") = ""
        Next
        ' Accepting leaves every row Unchanged, so a later Delete only marks it Deleted instead of
        ' removing it from the collection that the button handlers enumerate.
        zo_YhmcTable3.AcceptChanges()

        DataGridView3.DataMember = Nothing
        DataGridView3.DataSource = Nothing
        DataGridView3.DataBindings.Clear()
        DataGridView3.AutoGenerateColumns = False
        DataGridView3.Columns.Item("YhName_3").DataPropertyName = "YhName"
        DataGridView3.DataSource = zo_YhmcTable3

    End Sub

    ''' <summary>
    ''' nFlag1 is 0 for add and 1 for delete, and nFlag2 is how many administrator rows the current
    ''' batch has reached, counting this one.
    ''' </summary>
    Private Function z_XxkQx_Modi(ByVal cYhmc As String, ByVal cGroupId As String, _
                         ByVal nFlag1 As Integer, ByVal nFlag2 As Integer) As Boolean
        Dim gcc_Admin As String = "Unlimited"
        Dim gcc_Where As String
        Dim gcr_data As DataRow()

        If nFlag1 = 0 AndAlso zc_GroupId <> gcc_Admin AndAlso cGroupId = gcc_Admin Then
            gcc_Where = "GroupId='" & gcc_Admin & "'"
            gcr_data = zo_YhmcTable2.Select(gcc_Where)
            ' zo_YhmcTable2 is not shrunk until the add loop ends, so its administrator count
            ' stays fixed. With two there and both selected, nFlag2 is 1 and then 2: the first
            ' passes (2>1) and the second is refused (2<=2).
            If gcr_data Is Nothing OrElse gcr_data.Length <= nFlag2 Then
                MessageBox.Show("用户名称：" & cYhmc & vbCrLf & "该用户是‘管理员组’中的唯一用户，不能变更！", "提示")
                Return False
            End If
        ElseIf nFlag1 = 1 AndAlso zc_GroupId = gcc_Admin Then
            ' Every row here belongs to the administrator group, so with 3 members all selected,
            ' the third call has nFlag2=3 and is refused.
            If zo_YhmcTable3.Rows.Count <= nFlag2 Then
                MessageBox.Show("用户名称：" & cYhmc & vbCrLf & "该用户是‘管理员组’中的唯一用户，不能变更！", "提示")
                Return False
            End If
        Else
            Return True
        End If
        Return True

    End Function
     

    Private Sub butConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConfirm.Click
        z_close(1)
    End Sub

    Private Sub butAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdd.Click
        Dim gco_Row As DataGridViewRow
        Dim gcr_Row As DataRow

        Dim gcc_Yhmc As String
        Dim gcc_Data As String()
        Dim gcc_Data2 As String() = Nothing
        Dim gcc_i As Integer = -1
        Dim gcn_Shu As Integer = 0
        ' A single three-slot buffer holds name, group name and group id, read from the bound row
        ' by column position.
        ReDim gcc_Data(2)

        If DataGridView2.SelectedRows.Count <= 0 Then
            MessageBox.Show("没有选中要‘添加’的‘用户名称’！")
            Exit Sub
        End If

        For Each gco_Row In DataGridView2.SelectedRows
            gcc_Data(0) = CType(gco_Row.DataBoundItem, DataRowView).Item(0).ToString.Trim
            gcc_Data(1) = CType(gco_Row.DataBoundItem, DataRowView).Item(1).ToString.Trim
            gcc_Data(2) = CType(gco_Row.DataBoundItem, DataRowView).Item(2).ToString.Trim
            ' Only rows from the "Unlimited" group raise the count passed as nFlag2.
            If gcc_Data(2) = "Unlimited" Then
                gcn_Shu += 1
            End If
            ' Accepted rows join the group's table at once, and their names are collected for
            ' deletion from zo_YhmcTable2 after the loop. Refused rows stay where they are.
            If z_XxkQx_Modi(gcc_Data(0), gcc_Data(2), 0, gcn_Shu) Then
                zo_YhmcTable3.Rows.Add(gcc_Data)
                gcc_i += 1
                ReDim Preserve gcc_Data2(gcc_i)
                gcc_Data2(gcc_i) = gcc_Data(0)
            End If
        Next
        ' If every selected row was refused, nothing is deleted and the change flag keeps its
        ' value.
        If gcc_Data2 IsNot Nothing Then
            For Each gcr_Row In zo_YhmcTable2.Rows
                ' Matching is by trimmed name, so every row whose name equals a moved user's is
                ' deleted.
                If gcr_Row.RowState <> DataRowState.Deleted Then
                    gcc_Yhmc = gcr_Row.Item("YhName").ToString.Trim
                    For gcn_i As Integer = 0 To gcc_Data2.Length - 1
                        If gcc_Data2(gcn_i) = gcc_Yhmc Then
                            gcr_Row.Delete()
                        End If
                    Next
                End If
            Next
            zl_IsChanged = True
            ' AcceptChanges drops the Deleted rows and commits the added ones, leaving all rows
            ' Unchanged for the next move.
            zo_YhmcTable2.AcceptChanges()
            zo_YhmcTable3.AcceptChanges()
        End If
    End Sub

    Private Sub butDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDel.Click
        Dim gco_Row As DataGridViewRow
        Dim gcr_Row As DataRow

        Dim gcc_Yhmc As String
        Dim gcc_Data As String()
        Dim gcc_Data2 As String() = Nothing
        Dim gcc_i As Integer = -1
        Dim gcn_Shu As Integer = 0
        ReDim gcc_Data(2)

        If DataGridView3.SelectedRows.Count <= 0 Then
            MessageBox.Show("没有选中要‘删除’的‘用户名称’！")
            Exit Sub
        End If

        For Each gco_Row In DataGridView3.SelectedRows
            gcc_Data(0) = CType(gco_Row.DataBoundItem, DataRowView).Item(0).ToString.Trim
            gcc_Data(1) = CType(gco_Row.DataBoundItem, DataRowView).Item(1).ToString.Trim
            gcc_Data(2) = CType(gco_Row.DataBoundItem, DataRowView).Item(2).ToString.Trim
            ' Every selected row counts, since zo_YhmcTable3 holds only this group's users.
            gcn_Shu += 1
            If z_XxkQx_Modi(gcc_Data(0), gcc_Data(2), 1, gcn_Shu) Then
                zo_YhmcTable2.Rows.Add(gcc_Data)
                gcc_i += 1
                ReDim Preserve gcc_Data2(gcc_i)
                gcc_Data2(gcc_i) = gcc_Data(0)
            End If
        Next
        If gcc_Data2 IsNot Nothing Then
            For Each gcr_Row In zo_YhmcTable3.Rows
                If gcr_Row.RowState <> DataRowState.Deleted Then
                    gcc_Yhmc = gcr_Row.Item("YhName").ToString.Trim
                    For gcn_i As Integer = 0 To gcc_Data2.Length - 1
                        If gcc_Data2(gcn_i) = gcc_Yhmc Then
                            gcr_Row.Delete()
                        End If
                    Next
                End If
            Next
            zl_IsChanged = True
            zo_YhmcTable2.AcceptChanges()
            zo_YhmcTable3.AcceptChanges()
        End If
    End Sub
End Class
