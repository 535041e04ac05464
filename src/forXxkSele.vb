Imports System.IO
Imports dllCommon_cj
Public Class forXxkSele

#Region "自定义过程或函数"
    ''' <summary>
    ''' Sets the xxksx combo items. nFlag 1 appends the last item plus one, so items 1..5 gain a 6.
    ''' Case 1 needs at least one existing item, because it reads index Count-1. Any other value
    ''' except 11 rebuilds the list as 1..Count of shaWJ8_v, so a view of 4 rows gives 1,2,3,4.
    ''' </summary>
    Private Sub z_CombXxksxSet(ByVal nFlag As Integer)
        '组合框顺序号内容的设定

        '根据nFlag 参数,分别进行操作
        Select Case nFlag
            Case 1             '1-组合框末尾增加一个项目内容(原有项目数加1)
                Dim nItemCount As Integer
                Dim nTemp As Integer
                nItemCount = Pan1CombXxksx.Items.Count
                ' The new item comes from the last item's value, not from the item count.
                nTemp = CInt(Pan1CombXxksx.Items(nItemCount - 1))
                Pan1CombXxksx.Items.Add(nTemp + 1)
            Case 11            '11-组合框末尾减少一个项目内容(原有项目数减去1) '(本版本没有用到!!!)
                Dim nItemCount As Integer
                nItemCount = Pan1CombXxksx.Items.Count
                Pan1CombXxksx.Items.RemoveAt(nItemCount - 1)
            Case Else          '0-组合框原有项目内容删除;并且重新增加新的内容(新内容的项目数是 shaWJ8_v 的项目数)
                Dim nDtViewCount As Integer
                Dim nIndex As Integer
                Pan1CombXxksx.Items.Clear()
                nDtViewCount = shaWJ8_v.Count
                For nIndex = 1 To nDtViewCount
                    Pan1CombXxksx.Items.Add(nIndex)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Writes xxksx as 1,2,3... in the view's current row order. With IsFirst True it works on a
    ''' copy of the rows and then swaps in a new view sorted by xxksx. Because the numbers follow
    ''' the old order, that sort keeps the same order. With False it edits the existing rows in
    ''' place and only writes values that differ.
    ''' </summary>
    Private Sub z_ReSetXxksx(ByVal IsFirst As Boolean)
        '重新整理信息库顺序号(xxksx字段):把信息库顺序号修改为(1,2,3,...Count)

        Const nInitValue As Integer = 1
        Dim nIsumValue As Integer = nInitValue
        If IsFirst = True Then
            Dim dt As DataTable
            ' ToTable builds a separate table, so these edits do not reach the table behind the
            ' old view.
            dt = shaWJ8_v.ToTable()
            For Each row As DataRow In dt.Rows
                row.Item("xxkmc") = row.Item("xxkmc").ToString().Trim()
                row.Item("xxklj") = row.Item("xxklj").ToString().Trim()
                row.Item("xxksx") = nIsumValue
                nIsumValue += 1
            Next
            ' Marks the trimmed and renumbered rows as unchanged, so they count as the new
            ' original values.
            dt.AcceptChanges()
            ' Every binding must be made to this new view object, which is why z_FreshGrid runs
            ' after this call.
            shaWJ8_v = New DataView(dt, "", "xxksx", DataViewRowState.CurrentRows)
            dt = Nothing
        Else
            Dim drv As DataRowView
            For Each drv In shaWJ8_v
                If drv("xxksx") <> nIsumValue Then drv("xxksx") = nIsumValue
                nIsumValue += 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Detaches the grid and the Pan1 controls first, because adding a second "text" binding to a
    ''' control that already has one raises an error. It then rebinds everything to the current
    ''' shaWJ8_v and moves to the row whose xxkbh equals nXxkbh.
    ''' </summary>
    Private Sub z_FreshGrid(ByVal nXxkbh As Integer)
        '数据重新绑定,并且把当前行定位到一个指定的信息库编号
        '参数:nXxkbh  指定的信息库
        Dim ctr As Control
        DataGridView1.DataMember = Nothing
        DataGridView1.DataSource = Nothing
        DataGridView1.DataBindings.Clear()

        '清空各控件的绑定和内容

        For Each ctr In Panel1.Controls                               '枚举所有控件
            ' The comparison is case-insensitive through ToUpper. Buttons named with the PAN1BUT
            ' prefix keep their text and bindings.
            If ctr.Name.Substring(0, 4).ToUpper = "PAN1" Then         '控件名称符合条件时执行以下指令
                '控件名称前缀是"PAN1"
                If Not ctr.Name.Substring(0, 7).ToUpper = "PAN1BUT" Then  '控件名前缀是"PAN1BUT"时则排除
                    ctr.DataBindings.Clear()
                    ctr.Text = ""
                End If
            End If
        Next

        ' The grid and the text boxes share this one CurrencyManager, so changing Position moves
        ' the grid row and all bound fields together.
        With Me.BindingContext(shaWJ8_v)
            'Me.BindingContext 是用于管理当前form中的所有控件与数据源间临时连接的一个集合对象
            AddHandler .PositionChanged, AddressOf BindingManagerBase_PositionChanged
            DataGridView1.AutoGenerateColumns = False
            ' Only the first grid column is bound, and it shows xxkmc.
            DataGridView1.Columns(0).DataPropertyName = "xxkmc"
            DataGridView1.DataSource = shaWJ8_v

            '为信息库浏览器控件绑定数据源
            Pan1FolderBrowser1.texDirectory.DataBindings.Add("text", shaWJ8_v, "xxklj")
            Pan1texYhmc.DataBindings.Add("text", shaWJ8_v, "yhname")
            Pan1texXxkmm.DataBindings.Add("text", shaWJ8_v, "AccessMm")
            '信息库排列顺序
            Pan1CombXxksx.DataBindings.Add("text", shaWJ8_v, "xxksx")

        End With

        Dim drv As DataRowView
        Dim nPos As Integer = 0
        ' Linear search for the position of nXxkbh in the view's order. If no row matches,
        ' Position is left as the binding set it.
        For Each drv In shaWJ8_v                          '定位到nXxkbh所在的行
            If drv("xxkbh") = nXxkbh Then
                Me.BindingContext(shaWJ8_v).Position = nPos
                Exit For
            End If
            nPos += 1
        Next
    End Sub

    ''' <summary>
    ''' Enables the navigation buttons by position. With 3 rows, position 0 gives Previous off and
    ''' Next on, position 2 gives the reverse, and position 1 enables both. With 0 or 1 row both are
    ''' off.
    ''' </summary>
    Private Sub z_PrevNextEnabled()
        '判断前一个/后一个按钮的可用与禁止    
        If shaWJ8_v.Count > 1 Then
            '只有大于1个节点时才进行
            If Me.BindingContext(shaWJ8_v).Position = 0 Then
                butPrevious.Enabled = False
                butNext.Enabled = True
                Exit Sub
            End If
            If Me.BindingContext(shaWJ8_v).Position = shaWJ8_v.Count - 1 Then
                butPrevious.Enabled = True
                butNext.Enabled = False
                Exit Sub
            End If
            butPrevious.Enabled = True
            butNext.Enabled = True
        Else
            butPrevious.Enabled = False
            butNext.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns the smallest number from 1 upward that no row uses as xxkbh. If 1, 2 and 4 exist, it
    ''' returns 3. It searches the whole table, including rows the view filters out.
    ''' </summary>
    Private Function z_GetNewXxkbh() As Integer
        '获取一个未使用的信息库编号
        Const nInitValue As Integer = 1
        Dim nTemp As Integer
        Dim strFind As String
        nTemp = nInitValue
        While True
            Dim rws() As DataRow
            strFind = "xxkbh=" & nTemp.ToString
            rws = shaWJ8_v.Table.Select(strFind)
            If rws Is Nothing OrElse rws.Length = 0 Then Exit While
            nTemp += 1
        End While
        Return nTemp
    End Function

    ''' <summary>
    ''' Copies the selected grid rows into a new table with the same columns and returns its view
    ''' sorted by xxksx. It returns Nothing when the view is missing or nothing is selected.
    ''' </summary>
    Private Function z_GetSeleDtView() As DataView
        '获取已经选中的信息库行,并按照原次序(shaWJ8_v中的行的排序)输出。

        Dim MyArr() As DataRow                    'MyArr()为临时存储已选中行的数组
        Dim drv As DataRowView
        Dim dtv As DataView = shaWJ8_v
        Dim dgv As DataGridView = DataGridView1
        z_GetSeleDtView = Nothing
        If Not dtv Is Nothing AndAlso dgv.SelectedRows.Count > 0 Then
            'shaWJ8_v 非空  并且  Grid 中选中行数大于0
            Dim dt As DataTable = dtv.Table.Clone      '以 shaWJ8_v 的表数据为模版建表(此时只建表结构,不写入内容)
            Dim nColumnsSum As Integer = dt.Columns.Count
            Dim nSeleRowsCount As Integer = dgv.SelectedRows.Count '选中行的行数
            ReDim MyArr(nSeleRowsCount - 1)
            Dim nIndex As Integer

            For nIndex = 0 To nSeleRowsCount - 1            '建立"新表"的各行
                MyArr(nIndex) = dt.NewRow                   '在dt中准备好行的结构
            Next

            '在控件中无论点在第几行选中时，其顺序号不能依此排序，而是要根据原顺序号重新排序；先在最后一行开始
            Dim nIndexNo As Integer = nSeleRowsCount
            For Each dgvr As DataGridViewRow In dgv.SelectedRows
                nIndexNo -= 1
                drv = dgvr.DataBoundItem
                For nColumns As Integer = 0 To nColumnsSum - 1      '向新表行写入内容
                    ' Copies by column index, which works because Clone gave dt the same column
                    ' layout as the source table.
                    MyArr(nIndexNo)(nColumns) = drv.Row(nColumns)
                Next
            Next
            '把内容重新写入新表
            For nIndex = 0 To nSeleRowsCount - 1
                dt.Rows.Add(MyArr(nIndex))                  '在MyArr()中准备好了数据,下面把MyArr()的数据写入dt
            Next
            dt.AcceptChanges()
            MyArr = Nothing
            dt.DefaultView.Sort = "xxksx"
            z_GetSeleDtView = dt.DefaultView
        End If
    End Function

#End Region


    ''' <summary>
    ''' Checks the data set and loads the wj8 view, then checks registration. Every failure closes
    ''' the form and exits, so nothing after it runs.
    ''' </summary>
    Private Sub forXxkSele_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        HelpProvider1.SetHelpKeyword(Me, "112")
        dllLihe_cj.modGlobal.z_CtrlsBuju_Grid(DataGridView1)
        If GetDataConll() = False Then       '检查"数据集"的数据库是否存在
            Me.Close()
            Exit Sub
        End If

        shaWJ8_v = claDatumBusi.GetJlView("wj8", "")

        If shaWJ8_v Is Nothing Then
            Dim strmess As String
            ' The message depends on whether JL.sdf exists in shaDataConllPath. If it exists, the
            ' load itself failed; if not, the data set has not been set up.
            If File.Exists(dllLihe_cj.modGlobal.shaDataConllPath + "\" + "JL.sdf") Then
                strmess = "调用当前数据集设置表 wj8 有误！" & vbCrLf & "可能是操作系统中没有启动 SQL Server (SQLEXPRESS)"
            Else
                strmess = "当前‘数据集’数据库不存在！" & vbCrLf & "需启动‘利和信息管理系统’，设置‘数据集’。"
            End If
            MessageBox.Show(strmess, "提示")
            Me.Close()
            Exit Sub
        End If
        '检查系统注册情况,判断用户端软件和服务器端软件是否匹配
        Dim oClaZchm As New dllLihe_cj.claZchm
        oClaZchm.z_GetZchm(False, 101)
        Dim S101 As String
        S101 = dllLihe_cj.claZchm.GetZCHM1()
        ' An empty or Nothing registration string is treated as a damaged install.
        If S101 Is Nothing OrElse S101.Length = 0 Then
            MessageBox.Show("软件已经损坏，请重新安装后再使用。", "意外错误！")
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub forXxkSele_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        '信息库浏览,从wj8表(shaWJ8_v)中选择一个信息表,然后设置它的访问权限


        If shaWJ8_v Is Nothing OrElse shaWJ8_v.Count = 0 Then
            MessageBox.Show("信息库数据表出现错误，将关闭本对话框！", "提示")
            Me.Close()
            Exit Sub
        End If
        ' Both this call and the next use the same row count, so the combo offers exactly the
        ' numbers z_ReSetXxksx writes.
        z_CombXxksxSet(0)                   '组合框内的内容设定(清空原有内容;再按照现 shaWJ8_v 的项目数写入内容)
        z_ReSetXxksx(True)                  '根据现 shaWJ8_v 的情况重新整理次序号(xxksx)
        ' This runs after the renumbering so the bindings attach to the view z_ReSetXxksx(True)
        ' just created.
        z_FreshGrid(0)                      '数据重新绑定,并且定位到信息库编号0
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The CurrencyManager keeps Position inside the row range, so pressing Next on the last row
    ''' leaves it there.
    ''' </summary>
    Private Sub butNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNext.Click
        '定位下一笔记录
        Me.BindingContext(shaWJ8_v).Position += 1
    End Sub

    ''' <summary>
    ''' Checks the selected rows in xxksx order. The first row without full access shows its reason
    ''' and stops the loop, so the access dialog opens only after every row has passed.
    ''' </summary>
    Private Sub butConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConfirm.Click
        Dim drv As DataRowView
        Dim oSeleView As DataView = z_GetSeleDtView()              '获取已经选中的信息库行

        If oSeleView Is Nothing OrElse oSeleView.Count <= 0 Then
            MessageBox.Show("没有选中‘信息库’！。", "提示")
            Exit Sub
        End If

        If oSeleView.Count > 1 Then
            Dim nResult As DialogResult
            nResult = MessageBox.Show("当前选中了多个信息库，是否要统一设置这些信息库？", "提示", MessageBoxButtons.YesNo)
            ' Any answer other than Yes cancels the confirmation.
            If nResult <> Windows.Forms.DialogResult.Yes Then Exit Sub
        End If

        Dim oClaDatumBus2 As claDatumBus2
        Dim thisMess As System.Windows.Forms.Label
        Dim nDoJg As dllLihe_cj.Enums.XxkAccessQx
        For Each drv In oSeleView
            oClaDatumBus2 = claDatumBusi.CreaDatumBus2(drv)                   '获取 claDatumBus2 实例
            thisMess = dllLihe_cj.modNoWaitMess.ShowMess("正在连接信息库 ...", Me)     '显示连接信息库的提示
            nDoJg = oClaDatumBus2.GetXxkQx_n()                                  '获取信息库访问权限
            dllLihe_cj.modNoWaitMess.NoShow(thisMess)                             '关闭提示
            If nDoJg <> dllLihe_cj.Enums.XxkAccessQx.QwXxkAccess Then
                '如果访问权限不是"完全"访问权限
                Dim cMess As String
                cMess = "信息库名称：" & drv("xxkmc").ToString().Trim() & vbCrLf
                ' Levels at or below ErrAccess mean the connection itself failed. Other levels
                ' below full access mean the user or password lacks full rights.
                If nDoJg <= dllLihe_cj.Enums.XxkAccessQx.ErrAccess Then
                    '信息库出错
                    cMess &= "连接信息库失败！" & vbCrLf & "用户名或密码有误，或信息库路径不对，或网络不通。"
                Else
                    cMess &= "当前用户没有""完全""访问权限，需重新输入具有完全访问权限的用户名和密码！"
                End If
                MessageBox.Show(cMess, "提示")
                Exit Sub
            End If
        Next

        ' The form is hidden while the modal dialog runs and shown again after that dialog has
        ' been disposed.
        Me.Hide()
        Dim forRes As New forXxkAccessQx(oSeleView)        '由用户指定访问该信息库的信息库访问人的身份
        forRes.ShowDialog()
        forRes.Dispose()
        forRes = Nothing
        Me.Visible = True
    End Sub

    Private Sub butPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrevious.Click
        '定位上一笔记录
        Me.BindingContext(shaWJ8_v).Position -= 1
    End Sub

    Private Sub BindingManagerBase_PositionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DataGridView1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellChanged
        With BindingContext(shaWJ8_v)
            Dim drvx As DataRowView = .Current
        End With

    End Sub

    Private Sub butHelp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butHelp1.Click
        ' Opens the help file at the same topic id that Load sets as the form's help keyword.
        System.Windows.Forms.Help.ShowHelp(Me, "SlwlmmHelp.chm", HelpNavigator.TopicId, "112")
    End Sub
End Class
