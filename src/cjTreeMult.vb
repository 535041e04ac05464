''' <summary>
''' Builds a checkbox tree of categories from DataView rows holding a code "wjfl" and a label
''' "flsm". Each node's key is "FL" plus its code, and every two more code characters mean one level
''' deeper, so parents are found by key prefix. z_New clears and rebuilds the tree, checks nodes
''' whose codes are in a comma list, and expands it. z_GetCheckedWjfl later reads back the checked
''' labels and codes. The check handlers cap the total checked code length and stop a node being
''' checked together with any of its ancestors or descendants.
''' </summary>
Friend Class cjTreeMult
    Inherits System.Windows.Forms.TreeView

    ''' <summary>
    ''' Sum of (code length + 1) over checked nodes, which is the length of the joined code list
    ''' including its separators; BeforeCheck keeps it within 62.
    ''' </summary>
    Private zn_FlLens As Integer = 0           '记载同时选中的所有‘分类’的长度(代表所选择的'分类'的数量)，最大不能超过62
    Private zc_BootName As String = ""         '记载‘引导分类’的名称

    ''' <summary>
    ''' Passes nFlag 0, so the "zzzzzz" row never becomes a node.
    ''' </summary>
    Public Sub z_New(ByVal oWj2View As DataView, ByVal nExpaChi As Integer, ByVal cWjfl_jh As String)
        z_New(oWj2View, nExpaChi, cWjfl_jh, 0)
    End Sub
    Public Sub z_New(ByVal oWj2View As DataView, ByVal nExpaChi As Integer, ByVal cWjfl_jh As String, ByVal nFlag As Integer)
        Dim cWjfl_bc, cFlsm_bc, cFlbm_bc, cNodName_bc As String
        Dim oWj2Row As DataRowView
        Dim oNodeRoot As TreeNode      '代表要定位的目录节点（所有子目录，也就是下层节点，包括第2层及其下面）
        Dim oNodePare As TreeNode
        Dim oNod0 As TreeNode          '代表第一层的目录节点

        Nodes.Clear()
        ' Must be reset here because Nodes.Clear does not raise check events, while the Checked
        ' assignments below raise BeforeCheck and add to it again.
        zn_FlLens = 0
        Dim cWjflMore_bc As String     '保存在下面多个分类---字符串作为数组的形式表示(前、后都有逗点，实现查询)

        If oWj2View Is Nothing OrElse oWj2View.Count = 0 Then Exit Sub
        CheckBoxes = True
        ' Wrapping in commas makes IndexOf match whole codes: for "01,0102", ",01," and ",0102,"
        ' are found but ",010," is not.
        cWjflMore_bc = "," + cWjfl_jh + ","

        '第1步：先加根、再逐级逐步地加
        oNodeRoot = Nothing
        For Each oWj2Row In oWj2View
            cFlsm_bc = oWj2Row.Item("flsm").Trim
            cWjfl_bc = oWj2Row.Item("wjfl").Trim
            cNodName_bc = "FL" + cWjfl_bc
            cFlbm_bc = "," + cWjfl_bc + ","

            ' An empty code only records its label for z_GetCheckedWjfl. A "zzzzzz" row becomes a
            ' top-level node only when nFlag is 1.
            If cWjfl_bc.Length = 0 OrElse cWjfl_bc = "zzzzzz" Then        '表示是‘引导分类’
                If cWjfl_bc.Length = 0 Then zc_BootName = cFlsm_bc
                If nFlag <> 0 AndAlso nFlag = 1 AndAlso cWjfl_bc = "zzzzzz" Then
                    Nodes.Add(cNodName_bc, cFlsm_bc)
                    If cWjflMore_bc.IndexOf(cFlbm_bc) >= 0 Then
                        Nodes(cNodName_bc).Checked = True
                    End If
                End If
            ElseIf cNodName_bc.Length <= 4 Then    '一层的目录节点
                Nodes.Add(cNodName_bc, cFlsm_bc)
                If cWjflMore_bc.IndexOf(cFlbm_bc) >= 0 Then
                    Nodes(cNodName_bc).Checked = True
                End If
            Else                                   '二层节点及其下面节点
                ' A parent's row must come before its children's, because the parent is fetched by
                ' key prefix. Example: "FL010203" looks in "FL01", then descends to "FL0102".
                oNod0 = Nodes(cNodName_bc.Substring(0, 4))
                oNodePare = z_GetPareNode(oNod0, cNodName_bc)
                oNodePare.Nodes.Add(cNodName_bc, cFlsm_bc)
                ' Checking a child raises AfterCheck, which unchecks an already checked ancestor,
                ' so when both codes are listed only the deeper one stays checked.
                If cWjflMore_bc.IndexOf(cFlbm_bc) >= 0 Then
                    oNodePare.Nodes.Item(cNodName_bc).Checked = True
                End If
            End If
        Next

        '第2步：展开
        If nExpaChi = 0 Then
            ExpandAll()
        Else
            z_ExpanChi(nExpaChi)
        End If

        '第3步：让第一个节点可见
        If Nodes.Count > 0 Then  '在窗体加载时候也处于激活状态，所以还得保留着
            Nodes(0).EnsureVisible()
        End If
    End Sub
    ''' <summary>
    ''' Returns labels joined by "; " in element 0 and codes joined by "," in element 1, in
    ''' depth-first order. For example, checked "A" (01) and "B" (0203) give "A; B" and "01,0203".
    ''' </summary>
    Public Function z_GetCheckedWjfl() As String()
        Dim oNodSelect As TreeNode
        Dim aCheckedWjfl(1) As String

        aCheckedWjfl(0) = ""
        aCheckedWjfl(1) = ""
        For Each oNodSelect In Nodes
            z_GetCheckNodes(oNodSelect, aCheckedWjfl)
        Next
        If aCheckedWjfl(1).Length > 0 Then
            aCheckedWjfl(0) = aCheckedWjfl(0).Substring(0, aCheckedWjfl(0).Length - 2)  '最后2个字符不要—分号+空格
            aCheckedWjfl(1) = aCheckedWjfl(1).Substring(0, aCheckedWjfl(1).Length - 1)  '最后1个字符不要—逗号
        Else
            ' With nothing checked, element 0 falls back to the boot label and element 1 stays
            ' empty.
            If Nodes.Count > 0 Then aCheckedWjfl(0) = zc_BootName
        End If

        z_GetCheckedWjfl = aCheckedWjfl
    End Function

    '展开所有层次（0代表全部展开）
    Private Sub z_ExpanChi(ByVal nExpaChi As Integer)
        Dim oNod0 As TreeNode

        If Nodes.Count <= 0 Then Exit Sub
        For Each oNod0 In Nodes
            z_ExpanChi(oNod0, nExpaChi)
        Next


    End Sub
    ''' <summary>
    ''' nLay is the code length. A node expands when nExpaChi * 2 &gt; nLay. With nExpaChi 2, "FL01"
    ''' (2 &lt; 4) expands, "FL0102" (4) does not, so two levels show. Recursion stops at the first
    ''' node that stays collapsed.
    ''' </summary>
    Private Sub z_ExpanChi(ByVal oNod0 As TreeNode, ByVal nExpaChi As Integer)
        Dim nLength, nLay As Integer
        Dim oNode As TreeNode

        nLength = oNod0.Name.Length
        nLay = nLength - 2
        If nExpaChi * 2 > nLay Then  '层次之乘2 > 当前节点所处的层次【每层结点字符串长度为2】
            oNod0.Expand()
            If oNod0.Nodes IsNot Nothing AndAlso oNod0.Nodes.Count > 0 Then
                For Each oNode In oNod0.Nodes        '逐级下推
                    z_ExpanChi(oNode, nExpaChi)
                Next
            End If
        End If
    End Sub
    Private Function z_GetPareNode(ByVal oPareNode As TreeNode, ByVal cNodName As String) As TreeNode
        Dim nLen As Integer
        Dim cPareNodName As String
        Dim oNodChil As TreeNode

        nLen = oPareNode.Name.Length
        ' Example: with parent "FL01" (length 4) and "FL0102" (length 6), 6 <= 6, so "FL01" is the
        ' parent.
        If cNodName.Length <= nLen + 2 Then
            z_GetPareNode = oPareNode
        Else
            cPareNodName = cNodName.Substring(0, nLen + 2)  '比当前节点多2
            oNodChil = oPareNode.Nodes(cPareNodName)        '比当前节点多1层
            z_GetPareNode = z_GetPareNode(oNodChil, cNodName)
        End If
    End Function
    Private Function z_GetNode(ByVal cNodName As String) As TreeNode
        Dim oFL As TreeNode

        ' Compared case-insensitively. The two boot keys are looked up at the top level; every
        ' other key is searched beneath the top node "FL".
        If cNodName.ToUpper = "FL" OrElse cNodName.ToUpper = "FLzzzzzz".ToUpper Then
            z_GetNode = Nodes.Item(cNodName)       '在第1层查询
        Else
            oFL = Nodes.Item("FL")
            z_GetNode = z_GetNode(oFL, cNodName)
        End If
    End Function
    Private Function z_GetNode(ByVal oPareNode As TreeNode, ByVal cNodName As String) As TreeNode
        Dim nLen As Integer
        Dim cPareNodName As String
        Dim oPareNodNext As TreeNode

        ' Walks two-character prefixes: from "FL", "FL0102" goes to "FL01", then to "FL0102". Any
        ' missing node or short key ends in the empty Catch, so the function returns Nothing.
        Try
            nLen = oPareNode.Name.Length
            cPareNodName = cNodName.Substring(0, nLen + 2)  '比当前节点多2
            oPareNodNext = oPareNode.Nodes(cPareNodName)    '比当前节点多1层
            If cNodName.Length <= nLen + 2 Then
                z_GetNode = oPareNodNext
            Else
                z_GetNode = z_GetNode(oPareNodNext, cNodName)
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Array elements are changed in place, so the caller's array collects the results even though
    ''' the array is passed ByVal.
    ''' </summary>
    Private Sub z_GetCheckNodes(ByVal oNode0 As TreeNode, ByVal aCheckedWjfl() As String)
        Dim oNodChil As TreeNode

        If oNode0.Checked Then
            aCheckedWjfl(0) = aCheckedWjfl(0) + oNode0.Text + "; "
            aCheckedWjfl(1) = aCheckedWjfl(1) + oNode0.Name.Substring(2) + ","
        End If
        If oNode0.Nodes IsNot Nothing AndAlso oNode0.Nodes.Count > 0 Then
            For Each oNodChil In oNode0.Nodes        '逐级下推
                z_GetCheckNodes(oNodChil, aCheckedWjfl)
            Next
        End If
    End Sub
    Private Sub z_CancChilChecked(ByVal oNode0 As TreeNode)
        Dim oNodChil As TreeNode

        If oNode0.Nodes IsNot Nothing AndAlso oNode0.Nodes.Count > 0 Then
            For Each oNodChil In oNode0.Nodes        '逐级下推
                ' Each uncheck raises BeforeCheck, which subtracts that code from zn_FlLens.
                If oNodChil.Checked Then oNodChil.Checked = False
                z_CancChilChecked(oNodChil)
            Next
        End If
    End Sub
    Private Sub z_CancPareChecked(ByVal oNode0 As TreeNode)
        Dim oNodePare As TreeNode

        oNodePare = oNode0.Parent
        ' Stops at the nearest checked ancestor. That is enough because at most one node on any
        ' root path is checked at a time.
        If oNodePare IsNot Nothing AndAlso oNodePare.Nodes.Count > 0 Then
            If oNodePare.Checked Then
                oNodePare.Checked = False
            Else
                z_CancPareChecked(oNodePare)
            End If
        End If
    End Sub
    Private Sub cjTreeMult_BeforeCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles Me.BeforeCheck
        Dim cWjfl_bc As String

        cWjfl_bc = e.Node.Name.Substring(2)
        If e.Node.Checked Then
            zn_FlLens -= cWjfl_bc.Length + 1     '消除一个分类 
        Else
            ' Example: twenty 2-character codes total 60, so one more (63) is refused and the
            ' check is cancelled.
            If zn_FlLens + cWjfl_bc.Length + 1 <= 62 Then
                zn_FlLens += cWjfl_bc.Length + 1     '增加一个分类 
            Else
                MessageBox.Show("当前同时选中的‘分类’数量已经饱和，不能增加新的选中项！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub cjTreeMult_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Me.AfterCheck
        ' Only a new check needs clearing; the unchecks below re-enter this handler and leave
        ' here.
        If Not e.Node.Checked Then Exit Sub
        z_CancChilChecked(e.Node)
        z_CancPareChecked(e.Node)
    End Sub
End Class
