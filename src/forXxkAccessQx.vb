Option Strict Off
Option Explicit On

Imports dllLihe_cj
Partial Public Class forXxkAccessQx
    ''' <summary>
    ''' 是否更改另外的信息库中的数据
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared zl_ChangeOtherXxk As Boolean = False
    ''' <summary>
    ''' 选中的a.mdb信息库
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared zo_Wj8View As DataView = Nothing
    ''' <summary>
    ''' Shared data-access object that every read and write on this form goes through; Load builds
    ''' it from the first selected library row, and its Mima string holds the user name, password
    ''' and creation time that were used to open the library.
    ''' </summary>
    Public Shared zo_DatumBus_0 As claDatumBus2
    ''' <summary>
    ''' Shared view of the YhzCode group table; it feeds DataGridView1, the tab 1 fields, the group
    ''' combos and the index-to-id lookups in z_GetGroupIndex and z_Pan2combPut.
    ''' </summary>
    Public Shared zo_YhzView As DataView
    ''' <summary>
    ''' GroupId used to filter the user list on tab 2; an empty string means all users and maps to
    ''' the first entry of combYhfw.
    ''' </summary>
    Private zc_GroupId_yhfw As String = ""
    ''' <summary>
    ''' Shared, unfiltered YhCode user table; zo_YhTbView is built on it, and membership, uniqueness
    ''' and administrator checks all select from it.
    ''' </summary>
    Public Shared zo_YhTable As DataTable
    ''' <summary>
    ''' Filtered view of zo_YhTable that tab 2 binds to; FreshGridView2 replaces it with a new view
    ''' each time the group filter changes.
    ''' </summary>
    Private zo_YhTbView As DataView
    ''' <summary>
    ''' The shared fields outlive the form, so they are cleared here so that the next instance
    ''' starts from its own constructor and Load.
    ''' </summary>
    Private Sub forXxkAccessQx_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        zl_ChangeOtherXxk = False
        zo_DatumBus_0 = Nothing
        zo_Wj8View = Nothing
        zo_YhzView = Nothing
        zo_YhTable = Nothing
    End Sub

    ''' <summary>
    ''' The view must hold at least one library row, because Load and FreshGridView1 read Item(0)
    ''' without a count check.
    ''' </summary>
    Public Sub New(ByVal oWj8View As DataView)
        MyBase.New()

        'Windows 窗体设计器所必需的
        InitializeComponent()

        zo_Wj8View = oWj8View

    End Sub

    ''' <summary>
    ''' The order matters here: the data bus must exist before the two tables are loaded, and
    ''' z_ComGroupLoad must fill the group combos before FreshGridView2 calls z_Pan2combShow to
    ''' select items in them.
    ''' </summary>
    Private Sub forXxkAccessQx_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HelpProvider1.SetHelpKeyword(Me, "113")
        ' The scale factor comes from the close button's current width; see z_SysSizeLarge for the
        ' arithmetic.
        modGlobal.shaSysSizeLarge = z_SysSizeLarge()
        zo_DatumBus_0 = claDatumBusi.CreaDatumBus2(zo_Wj8View.Item(0))
        Text += " - V" + modGlob_ver.conReleaseVersion

        zo_YhzView = zo_DatumBus_0.GetXxkView("", "YhzCode", "")
        zo_YhTable = zo_DatumBus_0.GetXxkTable("", "YhCode")
        ' Enum names come back in value order, so a combo index stands for the enum value at that
        ' position; z_Pan2combShow and z_Pan2combPut use it that way through the yhcan_i column.
        Dim oName() As String = System.Enum.GetNames(GetType(Enums.Yhcan))
        Pan2comYhCan.Items.AddRange(oName)

        ' Index 0 means not disabled and index 1 means disabled, which matches the 0 and 1 stored
        ' in IsForbid_i.
        Pan2comIsForbid.Items.Add("不禁用")
        Pan2comIsForbid.Items.Add("已禁用")

        ' Setting combYhfw.SelectedIndex inside z_ComGroupLoad can raise
        ' combYhfw_SelectedIndexChanged, which also calls FreshGridView2, so tab 2 may be bound
        ' twice during Load.
        z_ComGroupLoad()

        ' The explicit call makes sure tab 2 is bound even if no index change event fired.
        FreshGridView2(zc_GroupId_yhfw)
        FreshGridView1()
        modGlobal.z_CtrlsBuju_Grid(DataGridView1)
        modGlobal.z_CtrlsBuju_Grid(DataGridView2)
    End Sub

    Private Sub butClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClose.Click
        Me.Close()
    End Sub

    Private Sub butHelp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butHelp1.Click
        Help.ShowHelp(Me, "SlwlmmHelp.chm", HelpNavigator.TopicId, "113")
    End Sub
    ''' <summary>
    ''' Rebinds tab 1 to zo_YhzView, resets the buttons to browse mode, attaches the position
    ''' handler and fills the library name labels.
    ''' </summary>
    Private Sub FreshGridView1()

        Dim oControl As Control
        ' Every control in Panel11 needs a name of at least 4 characters, and any whose name
        ' starts with PAN1 needs at least 7, or Substring throws; the PAN1BUT controls keep their
        ' text.
        For Each oControl In Panel11.Controls
            If oControl.Name.Substring(0, 4).ToUpper = "PAN1" AndAlso oControl.Name.Substring(0, 7).ToUpper <> "PAN1BUT" Then
                oControl.DataBindings.Clear()
                oControl.Text = ""
            End If
        Next

        Call z_EditMode1(False)

        ' BindingManagerBase1_PositionChanged keeps the navigation buttons and the member list in
        ' step with the selected group.
        Dim oManag1 As BindingManagerBase =
               Me.BindingContext.Item(zo_YhzView)
        AddHandler oManag1.PositionChanged,
                AddressOf BindingManagerBase1_PositionChanged
        ' With one library, its name and path are laid out in a row: the caption starts 29 pixels
        ' right of the name, and the path starts 3 pixels right of the caption.
        If zo_Wj8View.Count = 1 Then
            labXxkName.Text = zo_Wj8View.Item(0)("xxkmc").Trim
            labXxklj.Text = zo_Wj8View.Item(0)("xxklj").Trim
            labXxklj_cap.Left = labXxkName.Left + labXxkName.Width + 29
            labXxklj.Left = labXxklj_cap.Left + labXxklj_cap.Width + 3
        Else
            labXxklj_cap.Visible = False
            labXxklj.Visible = False
            ' With several libraries, only the first two names are shown, followed by a count; for
            ' libraries A, B and C the label reads "A, B, …（共计3个信息库）".
            labXxkName.Text = zo_Wj8View.Item(0)("xxkmc").Trim + ", " +
               zo_Wj8View.Item(1)("xxkmc").Trim
            If zo_Wj8View.Count > 2 Then
                labXxkName.Text &= ", …"
            End If
            labXxkName.Text &= "（共计" +
                 zo_Wj8View.Count.ToString + "个信息库）"
        End If
        ' Columns are designed ahead, so automatic generation is turned off and each column is
        ' mapped to its field by name.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.Columns.Item("GroupName").DataPropertyName = "GroupName"
        DataGridView1.Columns.Item("GroupNote").DataPropertyName = "GroupNote"
        DataGridView1.DataSource = zo_YhzView

        ' texYhzId, the name box and the note box follow the grid's current row through the shared
        ' binding manager of zo_YhzView.
        texYhzId.DataBindings.Add("text", zo_YhzView, "Groupid")
        Pan1texYhzmc.DataBindings.Add("text", zo_YhzView, "GroupName")
        Pan1ediNote.DataBindings.Add("text", zo_YhzView, "GroupNote")

        Call z_XmSetVisible1()
    End Sub
    ''' <summary>
    ''' Switches tab 1 between browse mode (OnOff False) and edit mode (True); in edit mode the
    ''' grid, navigation, record buttons and Close are locked, and only Save and Cancel stay active.
    ''' </summary>
    Private Sub z_EditMode1(ByVal OnOff As Boolean)
        ' The id box is always locked here; but1Add_Click unlocks it after this call so that a new
        ' group can receive a typed id.
        texYhzId.ReadOnly = True
        DataGridView1.Enabled = Not OnOff
        Pan1texYhzmc.ReadOnly = Not OnOff
        Pan1ediNote.ReadOnly = Not OnOff
        ' The note box copies the name box's colour so that both look the same whether they are
        ' read-only or editable.
        Pan1ediNote.BackColor = Pan1texYhzmc.BackColor
        If OnOff Then
            but1Previous.Enabled = Not OnOff
            but1Next.Enabled = Not OnOff
        Else
            Call z_PrevNextEnabled1()
        End If

        but1Add.Enabled = Not OnOff
        but1Delete.Enabled = Not OnOff
        but1Edit.Enabled = Not OnOff
        but1Bhyh.Enabled = Not OnOff
        but1XmSet.Enabled = Not OnOff
        butClose.Enabled = Not OnOff
        but1Save.Enabled = OnOff
        but1Cancel.Enabled = OnOff

        ' When the view is empty, the position is -1, so the buttons that act on a current row are
        ' turned off whatever the mode.
        If Me.BindingContext.Item(zo_YhzView).Position < 0 Then
            but1Delete.Enabled = False
            but1Edit.Enabled = False
            but1Bhyh.Enabled = False
            but1XmSet.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Enables navigation from the position; with a count of 3, position 0 gives Next only,
    ''' position 2 gives Previous only, and position 1 gives both, while a view with one or no rows
    ''' gets neither.
    ''' </summary>
    Private Sub z_PrevNextEnabled1()
        If zo_YhzView.Count > 1 Then
            If Me.BindingContext.Item(zo_YhzView).Position = 0 Then
                but1Previous.Enabled = False
                but1Next.Enabled = True
            ElseIf Me.BindingContext.Item(zo_YhzView).Position = _
                    zo_YhzView.Count - 1 Then
                but1Previous.Enabled = True
                but1Next.Enabled = False
            Else
                but1Previous.Enabled = True
                but1Next.Enabled = True
            End If
        Else
            but1Previous.Enabled = False
            but1Next.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the member list and, in browse mode only, the edit and item-setting buttons from
    ''' the access level of the selected group.
    ''' </summary>
    Private Sub z_XmSetVisible1()
        Dim oYhzRowV As DataRowView = Me.BindingContext(zo_YhzView).Current
        Dim YhzRow As DataRow = oYhzRowV.Row
        If (Not YhzRow Is Nothing) AndAlso YhzRow("GroupId") IsNot System.DBNull.Value Then
            Dim cGroupId As String = YhzRow("GroupId").Trim
            ' but1Add.Enabled is True only in browse mode, so the buttons are left alone while a
            ' record is being edited.
            If but1Add.Enabled Then
                Dim eUnLimit As Enums.XxkAccessQx
                ' Groups that DatumDea_.z_GroupIdToXxkQx reports as Read cannot be edited and
                ' cannot have their items set; all other levels enable both buttons.
                eUnLimit = DatumDea_.z_GroupIdToXxkQx(cGroupId)
                If eUnLimit = Enums.XxkAccessQx.Read Then
                    but1Edit.Enabled = False
                    but1XmSet.Enabled = False
                Else
                    but1Edit.Enabled = True
                    but1XmSet.Enabled = True
                End If
            End If
            ' Shows the names of the users in this group, one per line.
            edi1Bhyh.Text = z_GetYhNames(cGroupId)
        Else
            but1XmSet.Visible = True
            edi1Bhyh.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' 保存修改的数据到源表，返回更新的次数.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function z_save1() As Integer
        ' The result is 1 when the save goes through or there is nothing to write, 0 when a check
        ' fails (the caller then stays in edit mode), and -1 when the data source rejects the
        ' commands.
        Dim iGengXin As Integer = 1
        ' Pushes pending text from the bound boxes into the row, so that RowState and the current
        ' values reflect the edit before they are read.
        Call Me.BindingContext(zo_YhzView).EndCurrentEdit()
        Dim oYhzRowV As DataRowView = Me.BindingContext(zo_YhzView).Current
        Dim YhzRow As DataRow = oYhzRowV.Row

        ' GroupNote is named in cExpe and is written instead by its own command with a ?
        ' placeholder, whose value is carried in the parallel aCommand1a array.
        Dim cExpe As String = ",GroupNote,"
        Dim iAnjNum As Integer = -1
        Dim aCommand1() As String = Nothing, aCommand1a() As String = Nothing
        ' aCommand1 and aCommand1a are grown together, so index i of aCommand1a always belongs to
        ' command i; "--NO--NO" fills the slot of each command that has no parameter.
        Dim cGroupId As String = YhzRow("GroupId").Trim
        If YhzRow.RowState = DataRowState.Modified Then
            Dim cGroupName As String = YhzRow("GroupName").Trim
            Dim cGroupNamex As String = YhzRow("GroupName", DataRowVersion.Original).Trim
            ' Uniqueness is checked only when the name actually changed, so saving an unchanged
            ' name never trips over the row's own entry.
            If cGroupName <> cGroupNamex Then
                If z_ZdValueOk(zo_YhzView.Table, cGroupName, "GroupName") = False Then
                    Return 0
                End If
            End If
            Dim cCommand1 As String = DataBase.UpdateFdValExpe(YhzRow, cExpe)
            If cCommand1.Length > 0 Then
                iAnjNum = iAnjNum + 1
                ReDim Preserve aCommand1(iAnjNum)
                ReDim Preserve aCommand1a(iAnjNum)
                aCommand1(iAnjNum) = "Update YhzCode Set " + cCommand1 + " Where GroupId='" _
                                        + z_SqlStr(cGroupId) + "'"
                aCommand1a(iAnjNum) = "--NO--NO"
            End If
        ElseIf YhzRow.RowState = DataRowState.Added Then
            ' A blank id box keeps the id that but1Add_Click generated; a typed id must be
            ' non-empty and unique before it replaces the row's GroupId.
            If texYhzId.Text.Trim = "" Then
                cGroupId = YhzRow("GroupId").Trim
            Else
                cGroupId = texYhzId.Text.Trim
                If z_ZdValueOk(zo_YhzView.Table, cGroupId, "GroupId") = False Then
                    Return 0
                End If
                YhzRow("GroupId") = cGroupId
            End If
            Dim cGroupName As String = YhzRow("GroupName").Trim
            ' A new group's name is always checked for blanks and duplicates, because it has no
            ' original value to compare against.
            If z_ZdValueOk(zo_YhzView.Table, cGroupName, "GroupName") = False Then
                Return 0
            End If

            iAnjNum = iAnjNum + 1
            ReDim Preserve aCommand1(iAnjNum)
            ReDim Preserve aCommand1a(iAnjNum)
            ' The insert comes before the note update, so the note command finds the new row when
            ' the commands run in array order.
            aCommand1(iAnjNum) = "Insert into YhzCode " + DataBase.InsertFdValExpe(YhzRow, cExpe)
            aCommand1a(iAnjNum) = "--NO--NO"
        End If

        Dim bGengXin As Boolean = False
        ' RowState is read again before AcceptChanges, so Added and Modified still tell whether
        ' the note needs its own update; for a new group, a blank note adds no command.
        Dim cGroupNote As String = YhzRow("GroupNote").Trim
        If YhzRow.RowState = DataRowState.Added Then
            If cGroupNote <> "" Then
                bGengXin = True
            End If
        ElseIf YhzRow.RowState = DataRowState.Modified Then
            Dim cGroupNotex As String = YhzRow("GroupNote", DataRowVersion.Original).Trim
            If cGroupNote <> cGroupNotex Then
                bGengXin = True
            End If
        End If
        If bGengXin Then
            iAnjNum = iAnjNum + 1
            ReDim Preserve aCommand1(iAnjNum)
            ReDim Preserve aCommand1a(iAnjNum)
            ' The WHERE clause uses cGroupId, which for a new group is the typed or generated id
            ' already written into the row.
            aCommand1(iAnjNum) = "Update YhzCode Set GroupNote= ? Where GroupId='" + z_SqlStr(cGroupId) + "'"
            aCommand1a(iAnjNum) = cGroupNote
        End If
        ' When the row is Unchanged, no command is built and the method returns 1 without touching
        ' the data source.
        If Not aCommand1 Is Nothing AndAlso aCommand1.Length > 0 Then
            Dim cErro As String = zo_DatumBus_0.z_DatumOpera3FromArr(aCommand1, aCommand1a)
            If cErro <> "" Then
                MessageBox.Show("更新源表有误！。" + vbCrLf + "没有将变更值保存到数据源，即变更操作无效！" + vbCrLf +
                              "数据源表可能是只读共享，或正被他人独占使用。", "提示")
                ' On failure, the cancel handler undoes the in-memory edit and returns the tab to
                ' browse mode.
                Call but1Cancel_Click(New Object, New System.EventArgs())
                Return -1
            Else
                ' AcceptChanges runs only after the data source accepted the commands, so a later
                ' cancel cannot undo a saved edit.
                YhzRow.AcceptChanges()
                ' When several libraries are selected, the same commands and parameters are
                ' replayed on the others through z_ChangeOtherXxk.
                If zo_Wj8View.Count > 1 Then
                    Call z_ChangeOtherXxk(aCommand1, aCommand1a)
                End If
            End If
        End If
        Return iGengXin
    End Function
    ''' <summary>
    ''' 删除当前记录，返回成功的记录个数
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function z_Delete1() As Integer
        ' The result is 0 when z_CanDel1 refuses and also after a successful delete, and -1 when
        ' the data source fails; but1Delete_Click ignores it.
        Dim iGengXin As Integer = 0
        Dim oYhzRowV As DataRowView = Me.BindingContext(zo_YhzView).Current
        Dim YhzRow As DataRow = oYhzRowV.Row

        Dim cGroupId As String = YhzRow("GroupId").Trim
        If z_CanDel1(cGroupId) = False Then
            Return 0
        End If

        Dim aCommand1() As String = Nothing, aCommand1a() As String = Nothing
        Dim iAnjNum As Integer = -1

        Dim cErro As String

        ' The row is removed from the view before the commands run; if they fail, RejectChanges
        ' below brings it back.
        Me.BindingContext(zo_YhzView).RemoveAt(Me.BindingContext(zo_YhzView).Position)
        iAnjNum = iAnjNum + 1
        ReDim Preserve aCommand1(iAnjNum)
        ReDim Preserve aCommand1a(iAnjNum)
        ' Both the group row in YhzCode and its YhzFwqx rows with the same GroupId are deleted in
        ' one batch.
        aCommand1(iAnjNum) = "Delete From YhzCode Where GroupId='" _
                                + z_SqlStr(cGroupId) + "'"
        aCommand1a(iAnjNum) = "--NO--NO"

        iAnjNum = iAnjNum + 1
        ReDim Preserve aCommand1(iAnjNum)
        ReDim Preserve aCommand1a(iAnjNum)
        aCommand1(iAnjNum) = "Delete From YhzFwqx Where GroupId='" _
                                + z_SqlStr(cGroupId) + "'"
        aCommand1a(iAnjNum) = "--NO--NO"

        cErro = zo_DatumBus_0.z_DatumOpera3FromArr(aCommand1, aCommand1a)
        If cErro <> "" Then
            MessageBox.Show("更新数据源有误。" + vbCrLf + "没有将变更值保存到数据源，即变更操作无效！" + vbCrLf +
                          "数据源表可能是只读共享，或正被他人独占使用。", "提示")
            YhzRow.RejectChanges()
            Call but1Cancel_Click(New Object, New System.EventArgs())
            Return -1
        Else
            YhzRow.AcceptChanges()
            If zo_Wj8View.Count > 1 Then
                If aCommand1 IsNot Nothing AndAlso aCommand1.Length > 0 Then
                    Call z_ChangeOtherXxk(aCommand1, aCommand1a)
                End If
            End If
            Return iGengXin
        End If
    End Function
    ''' <summary>
    ''' Refuses groups whose access level is anything but Write, as well as the two fixed ids, and
    ''' any group that users in zo_YhTable still belong to; a message explains each refusal.
    ''' </summary>
    Private Function z_CanDel1(ByVal cGroupId As String) As Boolean

        Dim eAccess As Enums.XxkAccessQx = DatumDea_.z_GroupIdToXxkQx(cGroupId)
        If eAccess <> Enums.XxkAccessQx.Write OrElse
                cGroupId = "RegistUsers" OrElse
                cGroupId = "_5218E061626A766" Then
            MessageBox.Show("是信息库固有的‘用户组’，不能删除！", "提示")
            Return False
        Else
            Dim YhRows() As DataRow
            Dim cWhere As String = "GroupId='" + z_SqlStr(cGroupId) + "'"
            YhRows = zo_YhTable.Select(cWhere)
            If Not YhRows Is Nothing AndAlso YhRows.Length > 0 Then
                MessageBox.Show("在‘用户’数据表中还有属于当前‘用户组’的用户，需先删除这些用户后，才能删除本‘用户组’！。", "提示")
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Joins the YhName of every user in the group, each followed by a line break, so users a and b
    ''' give "a", CRLF, "b", CRLF; a group without users gives an empty string.
    ''' </summary>
    Private Function z_GetYhNames(ByVal cGroupId As String) As String
        Dim cRet As String = ""
        Dim YhRows() As DataRow
        Dim cWhere As String = "GroupId='" + z_SqlStr(cGroupId) + "'"
        YhRows = zo_YhTable.Select(cWhere)
        If Not YhRows Is Nothing AndAlso YhRows.Length > 0 Then
            Dim I As Integer
            For I = 0 To YhRows.Length - 1
                cRet &= YhRows(I).Item("yhname").ToString.Trim + vbCrLf
            Next
        End If
        Return cRet
    End Function

    ''' <summary>
    ''' Called after users have been moved between groups; if the user in the current login string
    ''' is no longer in the "Unlimited" or "_0123456789" group, the login is switched to the first
    ''' user still in one of them.
    ''' </summary>
    Private Sub z_XxkQx_Chec()
        Dim cYhmc As String = ""
        Dim cYhMm As String = ""

        ' z_SplitXxkMm fills the user name and password from Mima through its ByRef arguments; its
        ' overload with 3 returns the part that is read below as the creation time.
        DatumDea_.z_SplitXxkMm(zo_DatumBus_0.Mima, cYhmc, cYhMm)
        Dim YhRows() As DataRow
        Dim cWhere As String
        cWhere = "YhName='" + z_SqlStr(cYhmc) + "' AND (GroupId='Unlimited' OR GroupId='_0123456789')"
        YhRows = zo_YhTable.Select(cWhere)
        If YhRows Is Nothing OrElse YhRows.Length = 0 Then
            cWhere = "GroupId='Unlimited' OR GroupId='_0123456789'"
            YhRows = zo_YhTable.Select(cWhere)

            Dim cPreOthYhmc As String = ""
            Dim cPreOthAccessMm As String = ""
            Dim cStr1 As String = ""
            ' This reads row 0 without a count check, so it relies on at least one user remaining
            ' in those groups, which z_XxkQx_Del refuses to break by deletion.
            cPreOthYhmc = YhRows(0)("YhName").Trim()
            cPreOthAccessMm = YhRows(0)("AccessMm").Trim()

            cStr1 = "启动本软件的‘用户’已经不隶属于‘管理员组’，下次启动本软件时，就不能使用该用户了。" + vbCrLf _
                + "注：每次启动本软件时，必须输入访问权限是‘完全’的用户，如：" + vbCrLf _
                + "用户名称：  " + cPreOthYhmc + vbCrLf _
                + "信息库密码：" + cPreOthAccessMm
            MessageBox.Show(cStr1, "提示")

            Dim iCreaTime As Integer = CInt(Val(DatumDea_.z_SplitXxkMm(zo_DatumBus_0.Mima, 3)))
            ' The creation time is carried over unchanged, and only the user name and password in
            ' the login string are replaced.
            zo_DatumBus_0.Mima = claDatumBusi.CreaXxkMm(cPreOthYhmc, cPreOthAccessMm, iCreaTime)
        End If
    End Sub
    ''' <summary>
    ''' z_PrevNextEnabled1 disables this button at the first row, so the position is normally not
    ''' moved below 0 from here.
    ''' </summary>
    Private Sub but1Previous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but1Previous.Click
        Dim oManag As BindingManagerBase = Me.BindingContext(zo_YhzView)
        oManag.Position -= 1
    End Sub

    Private Sub but1Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but1Next.Click
        Dim oManag As BindingManagerBase = Me.BindingContext(zo_YhzView)
        oManag.Position += 1
    End Sub

    ''' <summary>
    ''' A new row gets blank name and note and a generated GroupId, then the tab enters edit mode.
    ''' </summary>
    Private Sub but1Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but1Add.Click
        Dim oManag As BindingManagerBase = Me.BindingContext(zo_YhzView)
        Dim oDgRow As DataGridViewRow
        oManag.AddNew()
        Dim oYhzRowV As DataRowView = Me.BindingContext(zo_YhzView).Current
        Dim YhzRow As DataRow = oYhzRowV.Row
        YhzRow("GroupName") = ""
        YhzRow("GroupNote") = ""
        YhzRow("GroupId") = modUniqueId.UniqueStr
        oDgRow = DataGridView1.CurrentRow
        oDgRow.Selected = True
        Call z_EditMode1(True)
        ' z_EditMode1 has just locked the id box, so it is unlocked afterwards so that the
        ' generated id can be replaced before saving.
        texYhzId.ReadOnly = False
        texYhzId.Text = YhzRow("GroupId")
    End Sub

    ''' <summary>
    ''' Only OK on the confirmation runs z_Delete1, which may still refuse the delete.
    ''' </summary>
    Private Sub but1Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but1Delete.Click
        If Me.BindingContext(zo_YhzView).Position < 0 Then
            MessageBox.Show("没有选中当前记录！", "提示")
            Exit Sub
        End If
        Dim oDialogRe As DialogResult
        oDialogRe = MessageBox.Show("删除当前行的记录？", "提示",
            MessageBoxButtons.OKCancel)
        If oDialogRe = Windows.Forms.DialogResult.OK Then
            z_Delete1()
        End If
    End Sub

    Private Sub but1Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but1Edit.Click
        If Me.BindingContext(zo_YhzView).Position < 0 Then
            MessageBox.Show("没有选中当前记录！", "提示")
            Exit Sub
        End If
        Call z_EditMode1(True)
        Pan1texYhzmc.Focus()
    End Sub

    ''' <summary>
    ''' A result of 0 means a check failed, so the form stays in edit mode for a correction; a
    ''' result of 1 or -1 falls through to browse mode.
    ''' </summary>
    Private Sub but1Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but1Save.Click
        Try
            Dim jilushu As Integer = z_save1()
            If jilushu = 0 Then
                Exit Sub
            End If
        Catch eError As Exception
            MsgBox(eError.Message, MsgBoxStyle.Critical, "不能保存修改记录！")
            Exit Sub
        End Try

        Call z_EditMode1(False)
    End Sub

    ''' <summary>
    ''' CancelCurrentEdit drops a pending edit; RejectChanges then restores the original values,
    ''' which also removes a row that was added and never saved.
    ''' </summary>
    Private Sub but1Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but1Cancel.Click
        Me.BindingContext(zo_YhzView).CancelCurrentEdit()
        If Me.BindingContext(zo_YhzView).Position >= 0 Then
            Dim oYhzRowV2 As DataRowView = Me.BindingContext(zo_YhzView).Current
            Dim YhzRow As DataRow = oYhzRowV2.Row
            YhzRow.RejectChanges()
        End If
        ' Mono leaves the typed text in the bound boxes, so they read the row again.
        CType(Me.BindingContext(zo_YhzView), CurrencyManager).Refresh()
        Call z_EditMode1(False)
    End Sub

    ''' <summary>
    ''' Opens the item-access dialog for the selected group, passing the library label text, the
    ''' group name and the GroupId.
    ''' </summary>
    Private Sub but1XmSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but1XmSet.Click
        If Me.BindingContext(zo_YhzView).Position < 0 Then
            MessageBox.Show("没有选中当前记录！", "提示")
            Exit Sub
        End If
        Dim oYhzRowV As DataRowView = Me.BindingContext(zo_YhzView).Current
        Dim YhzRow As DataRow = oYhzRowV.Row
        Dim cYhzMc As String = YhzRow("GroupName").Trim
        Dim cYhzId As String = YhzRow("GroupId").Trim

        Dim forXm As forXmAccessQx = New forXmAccessQx(labXxkName.Text, cYhzMc, cYhzId)
        forXm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Applies the membership changes made in forYhzYhfw to YhCode, both in memory and in the data
    ''' source, in one transaction.
    ''' </summary>
    Private Sub but1Bhyh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but1Bhyh.Click
        Dim oYhzRowV As DataRowView = Me.BindingContext(zo_YhzView).Current
        Dim YhzRow As DataRow = oYhzRowV.Row

        '有可能更改了‘用户组名称’，但没有保存到数据源表‘YhzCode’，就打开本窗口，
        '造成本窗口所’用户所属用户组名称‘不是最新的，故必须保存一次’用户组名称‘的更改
        zo_YhTable.AcceptChanges()
        Dim cGroupName As String = YhzRow("GroupName").ToString.Trim
        Dim cGroupId As String = YhzRow("GroupId").ToString.Trim
        Dim forDialogR As DialogResult
        Dim forBhyh As forYhzYhfw = New forYhzYhfw(cGroupName, cGroupId)
        forDialogR = forBhyh.ShowDialog()
        Dim aCommand1() As String
        ' Nothing is written unless the dialog returned OK and reports that something changed.
        If forDialogR = Windows.Forms.DialogResult.OK AndAlso
            forBhyh.zl_IsChanged Then

            aCommand1 = Nothing
            Dim iAnjNum As Integer = -1
            Dim cBhyh As String, cBhgroupId As String, cWhere As String
            Dim YhRows() As DataRow, YhRow As DataRow
            ' Users listed in zo_YhmcTable3 whose GroupId is not this group are moved into it;
            ' YhRows(0) assumes each listed name exists in zo_YhTable.
            For Each YhRow In forBhyh.zo_YhmcTable3.Rows
                If YhRow.RowState <> DataRowState.Deleted Then
                    cBhyh = YhRow("YhName").ToString.Trim
                    cBhgroupId = YhRow("GroupId").ToString.Trim
                    If cBhgroupId <> cGroupId Then
                        cWhere = "yhname='" + z_SqlStr(cBhyh) + "'"
                        YhRows = zo_YhTable.Select(cWhere)
                        YhRows(0)("GroupId") = cGroupId
                        iAnjNum = iAnjNum + 1
                        ReDim Preserve aCommand1(iAnjNum)
                        aCommand1(iAnjNum) = "Update YhCode Set GroupId='" + z_SqlStr(cGroupId) + "' Where yhname='" + z_SqlStr(cBhyh) + "'"
                    End If
                End If
            Next
            ' Users listed in zo_YhmcTable2 who still carry this GroupId are taken out of it,
            ' which leaves their GroupId empty.
            For Each YhRow In forBhyh.zo_YhmcTable2.Rows
                If YhRow.RowState <> DataRowState.Deleted Then
                    cBhyh = YhRow("YhName").ToString.Trim
                    cBhgroupId = YhRow("GroupId").ToString.Trim
                    If cBhgroupId = cGroupId Then
                        cWhere = "yhname='" + z_SqlStr(cBhyh) + "'"
                        YhRows = zo_YhTable.Select(cWhere)
                        YhRows(0)("GroupId") = ""
                        iAnjNum = iAnjNum + 1
                        ReDim Preserve aCommand1(iAnjNum)
                        aCommand1(iAnjNum) = "Update YhCode Set GroupId='' Where yhname='" + z_SqlStr(cBhyh) + "'"
                    End If
                End If
            Next

            If Not aCommand1 Is Nothing AndAlso aCommand1.Length > 0 Then
                Dim cErro As String
                ' The commands carry no parameters, which is why Nothing is passed as the
                ' parameter array when they are replayed on other libraries.
                cErro = zo_DatumBus_0.DatumExec_Tran(aCommand1)

                If cErro = "" Then
                    ' After a successful write, the login is checked again because the launching
                    ' user may have left the administrator groups, and then the member list is
                    ' refreshed.
                    zo_YhTable.AcceptChanges()
                    z_XxkQx_Chec()
                    Call z_XmSetVisible1()
                    If zo_Wj8View.Count > 1 Then
                        Call z_ChangeOtherXxk(aCommand1, Nothing)
                    End If
                Else
                    ' Because zo_YhTable was accepted before the dialog opened, RejectChanges
                    ' undoes only the group moves made here.
                    zo_YhTable.RejectChanges()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Navigation is recomputed only in browse mode, since but1Delete is disabled while editing.
    ''' </summary>
    Private Sub BindingManagerBase1_PositionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If but1Delete.Enabled Then
            Call z_PrevNextEnabled1()
        End If
        Call z_XmSetVisible1()
    End Sub


    ''' <summary>
    ''' Refills both group combos from zo_YhzView in view order; combYhfw has an extra first entry
    ''' for all users, so its indexes are one higher than those of Pan2comGroup.
    ''' </summary>
    Private Sub z_ComGroupLoad()

        combYhfw.Items.Clear()
        combYhfw.Items.Add("全部用户")
        Pan2comGroup.Items.Clear()
        Dim Yhz_RowV As DataRowView
        For Each Yhz_RowV In zo_YhzView
            Pan2comGroup.Items.Add(Yhz_RowV("GroupName").ToString.Trim)
            combYhfw.Items.Add(" ." + Yhz_RowV("GroupName").ToString.Trim)
        Next
        With Me
            If zc_GroupId_yhfw = "" Then
                .combYhfw.SelectedIndex = 0
            Else
                Dim iLi As Integer
                ' When the remembered group is not found, z_GetGroupIndex returns -1, and -1 + 1
                ' selects entry 0, the all-users entry.
                iLi = z_GetGroupIndex(zc_GroupId_yhfw)
                .combYhfw.SelectedIndex = iLi + 1
            End If
        End With

    End Sub
    ''' <summary>
    ''' 获取指定用户组标识是在那行,-1表示不存在
    ''' </summary>
    ''' <param name="cGroupId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function z_GetGroupIndex(ByVal cGroupId As String) As Integer

        ' Returns the position of the first row in view order whose trimmed GroupId matches; with
        ' ids X, Y and Z, asking for Y returns 1, and asking for a missing id returns -1.
        Dim iLi As Integer
        Dim iYh As Integer = -1
        iLi = -1
        Dim Yhz_RowV As DataRowView
        For Each Yhz_RowV In zo_YhzView
            iLi = iLi + 1
            If Yhz_RowV("GroupId").Trim = cGroupId Then
                iYh = iLi
                Exit For
            End If
        Next
        Return iYh
    End Function

    Private Sub combYhfwChange(ByVal cGroupId As String)
        FreshGridView2(cGroupId)
    End Sub

    ''' <summary>
    ''' Rebinds tab 2 to a new view of zo_YhTable filtered to one group, or unfiltered when cGroupId
    ''' is empty; the old view's bindings are cut first so they no longer write to the boxes.
    ''' </summary>
    Private Sub FreshGridView2(ByVal cGroupId As String)
        DataGridView2.DataMember = Nothing
        DataGridView2.DataSource = Nothing
        DataGridView2.DataBindings.Clear()

        Dim oControl As Control
        For Each oControl In TabPage2.Controls
            If oControl.Name.Substring(0, 4).ToUpper = "PAN2" AndAlso oControl.Name.Substring(0, 7).ToUpper <> "PAN2BUT" Then
                ' Mono keeps a cleared binding working between its old view and the box, so it is stopped first.
                For Each oBinding As Binding In oControl.DataBindings
                    oBinding.DataSourceUpdateMode = DataSourceUpdateMode.Never
                    oBinding.ControlUpdateMode = ControlUpdateMode.Never
                Next
                oControl.DataBindings.Clear()
                oControl.Text = ""
            End If
        Next

        Dim cFilter As String = ""
        ' For a cGroupId of Unlimited the filter is GroupId='Unlimited'; CurrentRows leaves
        ' deleted rows out of the view.
        If cGroupId.Length > 0 Then
            cFilter = "GroupId='" + z_SqlStr(cGroupId) + "'"
        Else
            cFilter = ""
        End If
        Dim cSort As String = ""
        zo_YhTbView = New DataView(zo_YhTable, cFilter, cSort, DataViewRowState.CurrentRows)

        Call z_EditMode2(False)

        ' Each new view has its own binding manager, so the position handler is attached to the
        ' manager of this view.
        Dim oManag1 As BindingManagerBase = _
            Me.BindingContext.Item(zo_YhTbView)
        AddHandler oManag1.PositionChanged, _
                AddressOf BindingManagerBase2_PositionChanged


        DataGridView2.AutoGenerateColumns = False
        DataGridView2.Columns.Item("YhName").DataPropertyName = "YhName"
        DataGridView2.Columns.Item("MmNote").DataPropertyName = "MmNote"
        DataGridView2.DataSource = zo_YhTbView

        Pan2texYhmc.DataBindings.Add("text", zo_YhTbView, "YhName")
        Pan2texXxkMm.DataBindings.Add("text", zo_YhTbView, "AccessMm")
        Pan2ediNote.DataBindings.Add("text", zo_YhTbView, "MmNote")

        ' The combos are not bound, so they are filled by hand for the first row.
        If Me.BindingContext.Item(zo_YhTbView).Position >= 0 Then
            Dim oYhRowV As DataRowView = Me.BindingContext.Item(zo_YhTbView).Current
            Call z_Pan2combShow(oYhRowV)
        End If
    End Sub
    ''' <summary>
    ''' Copies the row's numeric fields into the three combos; the whole step is skipped when
    ''' yhcan_i is DBNull, and a GroupId that is not found leaves Pan2comGroup with index -1.
    ''' </summary>
    Private Sub z_Pan2combShow(ByVal oYhRowV As DataRowView)
        If Not oYhRowV Is Nothing AndAlso Not oYhRowV("yhcan_i") Is System.DBNull.Value Then
            Pan2comYhCan.SelectedIndex = oYhRowV("yhcan_i")
            Pan2comIsForbid.SelectedIndex = oYhRowV("IsForbid_i")
            Pan2comGroup.SelectedIndex = z_GetGroupIndex(oYhRowV("GroupId").ToString.Trim)
        End If

    End Sub
    ''' <summary>
    ''' Writes the combo choices back to the row, only where they differ, so that an untouched row
    ''' keeps the Unchanged state and produces no command in z_save2.
    ''' </summary>
    Private Sub z_Pan2combPut(ByVal oYhRowV As DataRowView)
        If oYhRowV("yhcan_i") <> Pan2comYhCan.SelectedIndex Then
            oYhRowV("yhcan_i") = Pan2comYhCan.SelectedIndex
        End If
        If oYhRowV("IsForbid_i") <> Pan2comIsForbid.SelectedIndex Then
            oYhRowV("IsForbid_i") = Pan2comIsForbid.SelectedIndex
        End If
        Dim iGroupId_li As Integer = Pan2comGroup.SelectedIndex
        If iGroupId_li >= 0 Then
            ' The Pan2comGroup index is turned into a GroupId through zo_YhzView, whose order
            ' z_ComGroupLoad also used to fill the combo; an index of -1 leaves GroupId alone.
            If oYhRowV("GroupId") <> modXxkAccessQx.z_GetGroupId(zo_YhzView, iGroupId_li) Then
                oYhRowV("GroupId") = modXxkAccessQx.z_GetGroupId(zo_YhzView, iGroupId_li)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike FreshGridView2, this toggles every PAN2 control, including the PAN2BUT ones, so the
    ''' tab 2 fields are usable only in edit mode.
    ''' </summary>
    Private Sub z_EditMode2(ByVal OnOff As Boolean)
        DataGridView2.Enabled = Not OnOff
        Dim oControl As Control
        For Each oControl In TabPage2.Controls
            If oControl.Name.Substring(0, 4).ToUpper = "PAN2" Then
                oControl.Enabled = OnOff
            End If
        Next
        If OnOff Then
            but2Previous.Enabled = Not OnOff
            but2Next.Enabled = Not OnOff
        Else
            Call z_PrevNextEnabled2()
        End If
        but2Add.Enabled = Not OnOff
        but2Delete.Enabled = Not OnOff
        but2Edit.Enabled = Not OnOff
        butClose.Enabled = Not OnOff
        but2Save.Enabled = OnOff
        but2Cancel.Enabled = OnOff
        If Me.BindingContext.Item(zo_YhTbView).Position < 0 Then
            but2Delete.Enabled = False
            but2Edit.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Same rules as z_PrevNextEnabled1, applied to zo_YhTbView and the tab 2 buttons.
    ''' </summary>
    Private Sub z_PrevNextEnabled2()
        If zo_YhTbView.Count > 1 Then
            If Me.BindingContext.Item(zo_YhTbView).Position = 0 Then
                but2Previous.Enabled = False
                but2Next.Enabled = True
            ElseIf Me.BindingContext.Item(zo_YhTbView).Position = _
                    zo_YhTbView.Count - 1 Then
                but2Previous.Enabled = True
                but2Next.Enabled = False
            Else
                but2Previous.Enabled = True
                but2Next.Enabled = True
            End If
        Else
            but2Previous.Enabled = False
            but2Next.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' 保存修改的数据到源表，返回更新的次数
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function z_save2() As Integer

        ' The results are the same as in z_save1: 1 on success or nothing to write, 0 on a failed
        ' check, and -1 on a data-source error.
        Dim iGengXin As Integer = 1
        Call Me.BindingContext.Item(zo_YhTbView).EndCurrentEdit()
        Dim oYhRowV As DataRowView = Me.BindingContext(zo_YhTbView).Current
        Dim YhRow As DataRow = oYhRowV.Row

        ' A copy of the login string is made; z_XxkQx_Modi may change it, and it is stored back
        ' into Mima only after the data source accepts the commands.
        Dim cXxk_Mm As String = zo_DatumBus_0.Mima

        Dim cYhMc As String = YhRow("YhName").Trim
        Dim cUniqueKey As String = YhRow("UniqueKey").Trim

        Dim cExpe As String = ",MmNote,"
        ' The combos go into the row after EndCurrentEdit and before RowState is read, so a change
        ' made only in a combo still marks the row Modified.
        Call z_Pan2combPut(oYhRowV)
        Dim iAnjNum As Integer = -1
        Dim aCommand1() As String = Nothing, aCommand1a() As String = Nothing
        If YhRow.RowState = DataRowState.Modified Then
            If Me.z_XxkQx_Modi(YhRow, cXxk_Mm) = False Then
                Return 0
            End If


            ' The WHERE clause uses the original name, since the update itself may rename the
            ' user.
            Dim cYhMcx As String = YhRow("YhName", DataRowVersion.Original).Trim
            If cYhMc <> cYhMcx Then
                If z_ZdValueOk(zo_YhTable, cYhMc, "YhName") = False Then
                    Return 0
                End If
            End If
            Dim cCommand1 As String = DataBase.UpdateFdValExpe(YhRow, cExpe)
            If cCommand1.Length > 0 Then
                iAnjNum = iAnjNum + 1
                ReDim Preserve aCommand1(iAnjNum)
                ReDim Preserve aCommand1a(iAnjNum)
                ' The rename runs first, so the note command that follows can find the row by its
                ' new name in cYhMc.
                aCommand1(iAnjNum) = "Update YhCode Set " + cCommand1 + " Where YhName='" _
                    + z_SqlStr(cYhMcx) + "'"
                aCommand1a(iAnjNum) = "--NO--NO"
            End If
        ElseIf YhRow.RowState = DataRowState.Added Then
            ' A blank YhName is not refused by z_ZdValueOk; only duplicates are.
            If z_ZdValueOk(zo_YhTable, cYhMc, "YhName") = False Then
                Return 0
            End If
            iAnjNum = iAnjNum + 1
            ReDim Preserve aCommand1(iAnjNum)
            ReDim Preserve aCommand1a(iAnjNum)
            aCommand1(iAnjNum) = "Insert into YhCode " + DataBase.InsertFdValExpe(YhRow, cExpe)
            aCommand1a(iAnjNum) = "--NO--NO"
        End If

        Dim bGengXin As Boolean = False
        Dim cMmNote As String = YhRow("MmNote").Trim
        If YhRow.RowState = DataRowState.Added Then
            If cMmNote <> "" Then
                bGengXin = True
            End If
        ElseIf YhRow.RowState = DataRowState.Modified Then
            Dim cMmNotex As String = YhRow("MmNote", DataRowVersion.Original).Trim
            If cMmNote <> cMmNotex Then
                bGengXin = True
            End If
        End If
        If bGengXin Then
            iAnjNum = iAnjNum + 1
            ReDim Preserve aCommand1(iAnjNum)
            ReDim Preserve aCommand1a(iAnjNum)
            aCommand1(iAnjNum) = "Update YhCode Set MmNote= ? Where YhName='" + z_SqlStr(cYhMc) + "'"
            aCommand1a(iAnjNum) = cMmNote
        End If
        If Not aCommand1 Is Nothing AndAlso aCommand1.Length > 0 Then
            Dim cErro As String
            cErro = zo_DatumBus_0.z_DatumOpera3FromArr(aCommand1, aCommand1a)
            If cErro <> "" Then
                MessageBox.Show("更新‘用户数据表’有误。" + vbCrLf + "没有将变更值保存到数据源，即变更操作无效！" + vbCrLf +
                              "数据源表可能是只读共享，或正被他人独占使用。", "提示")
                Call but2Cancel_Click(New Object, New System.EventArgs())
                Return -1
            Else
                ' The new login string is kept only after a successful write, so a failed save
                ' leaves the current login as it was.
                If cXxk_Mm <> zo_DatumBus_0.Mima Then
                    zo_DatumBus_0.Mima = cXxk_Mm
                End If
                YhRow.AcceptChanges()
                If zo_Wj8View.Count > 1 Then
                    Call z_ChangeOtherXxk(aCommand1, aCommand1a)
                End If
            End If
        End If

        Return iGengXin
    End Function
    ''' <summary>
    ''' 删除当前记录，返回更新的次数
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function z_Delete2() As Integer
        ' The result is 0 when z_XxkQx_Del refuses and also after a successful delete, and -1 when
        ' the write fails.
        Dim iGengXin As Integer = 0
        Dim oYhRowV As DataRowView = Me.BindingContext(zo_YhTbView).Current
        Dim YhRow As DataRow = oYhRowV.Row

        ' A copy of the login string is made; z_XxkQx_Del replaces it when the launching
        ' administrator is deleted, and it is stored only after the delete succeeds.
        Dim cBhMm As String = zo_DatumBus_0.Mima

        Dim cUniqueKey As String = YhRow("UniqueKey").Trim
        Dim cYhMc As String = YhRow("YhName").Trim

        '删除前要检查删除后的‘管理员组’是否至少保留一条记录
        If Me.z_XxkQx_Del(YhRow, cBhMm) = False Then
            Return 0
        Else

            Me.BindingContext(zo_YhTbView).RemoveAt(Me.BindingContext(zo_YhTbView).Position)
            ' Mono raises no PositionChanged when the last row goes, so the combos show the new row here.
            Call BindingManagerBase2_PositionChanged(Nothing, EventArgs.Empty)

            Dim aCommand1(0) As String
            ' Both YhName and UniqueKey must match, so only this one user row is removed.
            aCommand1(0) = "Delete From YhCode Where YhName='" + z_SqlStr(cYhMc) + "' AND UniqueKey='" _
                                        + z_SqlStr(cUniqueKey) + "'"

            Dim cErro As String
            cErro = zo_DatumBus_0.DatumExec_Tran(aCommand1)
            If cErro <> "" Then
                MessageBox.Show("更新数据源有误。" + vbCrLf + "没有将变更值保存到数据源，即变更操作无效！" + vbCrLf +
                              "数据源表可能是只读共享，或正被他人独占使用。", "提示")
                YhRow.RejectChanges()
                Call but2Cancel_Click(New Object, New System.EventArgs())
                Return -1
            Else
                If cBhMm <> zo_DatumBus_0.Mima Then
                    zo_DatumBus_0.Mima = cBhMm
                End If

                YhRow.AcceptChanges()

                If zo_Wj8View.Count > 1 Then
                    If aCommand1 IsNot Nothing AndAlso aCommand1.Length > 0 Then
                        Call z_ChangeOtherXxk(aCommand1, Nothing)
                    End If
                End If

                Return iGengXin
            End If
        End If

    End Function
    ''' <summary>
    ''' 修改记录后，检测是否修改‘管理员组’的用户记录，并检查数据是否合理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function z_XxkQx_Modi(ByVal oYhRow As DataRow, ByRef cXxkMm As String) As Boolean
        ' Refuses a change that would leave no user in the Unlimited group, or that disables the
        ' only one left, and rewrites the login string in cXxkMm when the edited row is the
        ' launching user; only the refusals return False.
        Dim cMima As String = "", cYhMc As String = ""
        DatumDea_.z_SplitXxkMm(cXxkMm, cYhMc, cMima)
        Dim iCreaTime As Integer = CInt(Val(DatumDea_.z_SplitXxkMm(cXxkMm, 3)))
        Dim cGroupId_xykz As String = "Unlimited"
        ' The decision uses the group the row had before the edit, while the select below sees
        ' current values, so a row just moved out of Unlimited is no longer counted.
        Dim cGroupId As String = oYhRow("GroupId", DataRowVersion.Original).Trim
        If cGroupId = cGroupId_xykz Then
            Dim cWhere As String = ""
            cWhere = "GroupId='" + cGroupId_xykz + "'"
            Dim YhRows() As DataRow
            YhRows = zo_YhTable.Select(cWhere)
            If YhRows Is Nothing OrElse YhRows.Length = 0 Then
                MessageBox.Show("在‘用户设置表’中，必须保留一条访问权限隶属于‘管理员组’的记录！", "提示_1")
                Return False
            Else
                If YhRows.Length = 1 AndAlso
                    oYhRow("IsForbid_i") = 1 Then
                    MessageBox.Show("当前用户是唯一的具有‘管理员’权限的用户，因此不能设置为‘禁用’！", "提示_1")
                    Return False
                End If
            End If

            ' The login string is touched only when the row's original name and password are the
            ' ones used to open the library.
            If oYhRow("YhName", DataRowVersion.Original).Trim = cYhMc AndAlso
                    oYhRow("AccessMm", DataRowVersion.Original).Trim = cMima Then
                Dim cError As String = ""

                ' If the row stays in its group, a new name or password becomes the new login; if
                ' it leaves the group, the first remaining Unlimited user becomes the login.
                If cGroupId = oYhRow("GroupId").Trim Then
                    Dim cYhm As String = oYhRow("YhName").Trim
                    Dim cMima_x As String = oYhRow("AccessMm").Trim
                    If cYhm <> cYhMc OrElse cMima_x <> cMima Then
                        cXxkMm = claDatumBusi.CreaXxkMm(cYhm, cMima_x, iCreaTime)
                        cError = "变更用户名或密码后，再启动本软件时，必须输入变更后的用户名和密码：" + vbCrLf _
                                         + "用户名称：  " + oYhRow("YhName").Trim + vbCrLf _
                                         + "信息库密码：" + oYhRow("AccessMm").Trim
                    End If
                Else
                    Dim cNewYhmc As String = YhRows(0)("YhName").Trim()
                    Dim cNewYhMima As String = YhRows(0)("AccessMm").Trim()
                    cXxkMm = claDatumBusi.CreaXxkMm(cNewYhmc, cNewYhMima, iCreaTime)
                    cError = "当前用户的访问权限从‘管理员组’改为其它值时，该记录对应的‘用户名称’和‘信息库密码’就不在能够作为启动本软件的密码了。" + vbCrLf _
                                        + "注：每次启动本软件时，必须输入访问权限是‘完全’的用户，如：" + vbCrLf _
                                        + "用户名称：  " + cNewYhmc + vbCrLf _
                                        + "信息库密码：" + cNewYhMima
                End If
                If cError <> "" Then
                    MessageBox.Show(cError, "提示_1")
                End If
            End If

        Else
            ' For rows outside Unlimited, a change to the launching user's name or password
            ' updates the login silently.
            Dim cYhMc_x As String = oYhRow("YhName", DataRowVersion.Original).Trim
            Dim cMima_x As String = oYhRow("AccessMm", DataRowVersion.Original).Trim
            If cYhMc_x = cYhMc AndAlso cMima_x = cMima Then
                Dim cCurYh As String = oYhRow("YhName").Trim
                Dim cXxkMima As String = oYhRow("AccessMm").Trim
                If cYhMc_x <> cCurYh OrElse cMima_x <> cXxkMima Then
                    cXxkMm = claDatumBusi.CreaXxkMm(cCurYh, cXxkMima, iCreaTime)
                End If
            End If
        End If

        Return True
    End Function
    ''' <summary>
    ''' 删除记录后，检测是否要删除‘管理员组’的用户记录。如果要删除，并且没有其它的‘管理员组’的用户。本过程不删除，但提示不能删除
    ''' 只返回是否允许删除
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function z_XxkQx_Del(ByVal oYhRow As DataRow, ByRef cXxkMm As String) As Boolean
        ' Requires at least one user in the Unlimited or _0123456789 group other than this row,
        ' matched by UniqueKey; the check applies even when the row being deleted is in neither
        ' group.
        Dim cUniqueKey As String = oYhRow("UniqueKey").Trim
        Dim cWhere As String = "(GroupId='Unlimited' OR GroupId='_0123456789') AND UniqueKey<>'" + cUniqueKey + "'"
        Dim oRows1() As DataRow
        oRows1 = zo_YhTable.Select(cWhere)
        If oRows1 Is Nothing OrElse oRows1.Length <= 0 Then
            MessageBox.Show("必须保留至少一条记录的访问权限是‘管理员组’的记录！，故不能删除本记录。", "提示")
            Return False
        End If
        Dim cGroupId As String = oYhRow("GroupId").Trim
        If cGroupId = "Unlimited" OrElse cGroupId = "_0123456789" Then
            Dim cYhMc As String = "", cMima As String = ""
            DatumDea_.z_SplitXxkMm(cXxkMm, cYhMc, cMima)
            Dim iCreaTime As Integer = CInt(Val(DatumDea_.z_SplitXxkMm(cXxkMm, 3)))

            ' Deleting the launching administrator switches the login to the first other
            ' administrator found, and that user's name and password are shown.
            If oYhRow("YhName").Trim = cYhMc Then
                Dim cPreOthYhmc As String = ""
                Dim cPreOthAccessMm As String = ""
                cPreOthYhmc = oRows1(0)("YhName").Trim()
                cPreOthAccessMm = oRows1(0)("AccessMm").Trim()

                cXxkMm = claDatumBusi.CreaXxkMm(cPreOthYhmc, cPreOthAccessMm, iCreaTime)


                Dim cStr1 As String = ""
                cStr1 = "删除本行记录后，下次启动本软件时，必须输入其它的访问权限属于‘管理员组’的用户名和密码，如：" + vbCrLf _
                    + "用户名称：  " + cPreOthYhmc + vbCrLf _
                    + "信息库密码：" + cPreOthAccessMm
                MessageBox.Show(cStr1, "提示")
            End If
        End If
        Return True
    End Function
    Private Sub but2Previous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but2Previous.Click
        Dim oManag As BindingManagerBase = Me.BindingContext(zo_YhTbView)
        oManag.Position -= 1
    End Sub

    Private Sub but2Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but2Next.Click
        Dim oManag As BindingManagerBase = Me.BindingContext(zo_YhTbView)
        oManag.Position += 1

    End Sub

    ''' <summary>
    ''' A new user defaults to the Unlimited group, Yhcan_i 1 and not disabled; EndEdit commits the
    ''' pending row to the table so that z_Pan2combShow and the grid can show it.
    ''' </summary>
    Private Sub but2Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but2Add.Click
        Dim oManag As BindingManagerBase = Me.BindingContext(zo_YhTbView)
        Dim oYhRowV As DataRowView
        Dim oDgRow As DataGridViewRow
        oManag.AddNew()
        oYhRowV = Me.BindingContext(zo_YhTbView).Current
        oYhRowV("YhName") = ""
        oYhRowV("AccessMm") = ""
        oYhRowV("GroupId") = "Unlimited"
        oYhRowV("UniqueKey") = modUniqueId.UniqueStr
        oYhRowV("MmNote") = ""
        oYhRowV("Yhcan_i") = 1
        oYhRowV("IsForbid_i") = 0
        oYhRowV.EndEdit()
        oDgRow = DataGridView2.CurrentRow
        oDgRow.Selected = True
        Call z_Pan2combShow(oYhRowV)
        Call z_EditMode2(True)

    End Sub

    Private Sub but2Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but2Delete.Click
        If Me.BindingContext(zo_YhTbView).Position < 0 Then
            MessageBox.Show("没有选中当前记录！", "提示")
            Exit Sub
        End If
        Dim oDialogRe As DialogResult
        oDialogRe = MessageBox.Show("删除当前行的记录？", "提示",
            MessageBoxButtons.OKCancel)
        If oDialogRe = Windows.Forms.DialogResult.OK Then
            z_Delete2()
        End If

    End Sub

    Private Sub but2Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but2Edit.Click
        If Me.BindingContext(zo_YhTbView).Position < 0 Then
            MessageBox.Show("没有选中当前记录！", "提示")
            Exit Sub
        End If
        Call z_EditMode2(True)
    End Sub

    Private Sub but2Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but2Save.Click
        Try
            Dim jilushu As Integer = z_save2()
            If jilushu = 0 Then
                Exit Sub
            End If
        Catch eError As Exception
            MsgBox(eError.Message, MsgBoxStyle.Critical, "不能保存修改记录！")
            Exit Sub
        End Try


        Call z_EditMode2(False)
    End Sub

    ''' <summary>
    ''' Same steps as but1Cancel_Click, applied to the tab 2 view.
    ''' </summary>
    Private Sub but2Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but2Cancel.Click
        Me.BindingContext(zo_YhTbView).CancelCurrentEdit()
        If Me.BindingContext(zo_YhTbView).Position >= 0 Then
            Dim oYhRowV As DataRowView = Me.BindingContext(zo_YhTbView).Current
            oYhRowV.Row.RejectChanges()
        End If
        ' Mono leaves the typed text in the bound boxes, so they read the row again.
        CType(Me.BindingContext(zo_YhTbView), CurrencyManager).Refresh()
        Call z_EditMode2(False)
    End Sub

    ''' <summary>
    ''' Tab 0 refreshes the group buttons and member list; any other tab rebuilds the group combos,
    ''' because group names may have changed on tab 0.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Then
            Call z_XmSetVisible1()
        Else
            Call z_ComGroupLoad()
        End If
    End Sub

    ''' <summary>
    ''' Navigation is recomputed only in browse mode, and the combos are updated whenever there is a
    ''' current row.
    ''' </summary>
    Private Sub BindingManagerBase2_PositionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If but2Delete.Enabled Then
            Call z_PrevNextEnabled2()
        End If
        If Me.BindingContext.Item(zo_YhTbView).Position >= 0 Then
            Dim oYhRowV As DataRowView = Me.BindingContext.Item(zo_YhTbView).Current
            Call z_Pan2combShow(oYhRowV)
        End If
    End Sub


    ''' <summary>
    ''' Entry 0 means all users; entry k selects the group at view position k - 1, matching the
    ''' offset set up in z_ComGroupLoad.
    ''' </summary>
    Private Sub combYhfw_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combYhfw.SelectedIndexChanged
        Dim iGroup As Integer
        iGroup = combYhfw.SelectedIndex
        If iGroup = 0 Then
            zc_GroupId_yhfw = ""
        Else
            zc_GroupId_yhfw = modXxkAccessQx.z_GetGroupId(zo_YhzView, iGroup - 1)
        End If
        Call FreshGridView2(zc_GroupId_yhfw)
    End Sub

    ''' <summary>
    ''' Cancelling keeps focus in the password box until the text has no double-byte characters, as
    ''' judged by HasDoubChar.
    ''' </summary>
    Private Sub Pan2texXxkMm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Pan2texXxkMm.Validating
        If dllCommon_cj.namStrings.HasDoubChar(Pan2texXxkMm.Text.Trim) Then
            MessageBox.Show("在密码栏中不能有中文，或双字节字符！", "提示",
                    MessageBoxButtons.OK)
            Pan2texXxkMm.Focus()
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Runs after the edit is in the table, so the row's own value matches once; only more than one
    ''' match is a duplicate, as when two rows both hold the name A and Select returns 2 rows.
    ''' </summary>
    Private Function z_ZdValueOk(ByVal oTable As DataTable, ByVal cZdValue As String, ByVal cZdmc As String) As Boolean
        Dim cYhCmingcheng As String = ""
        If cZdmc.ToUpper = "GroupName".ToUpper Then
            cYhCmingcheng = "‘用户组名称’"
        ElseIf cZdmc.ToUpper = "YhName".ToUpper Then
            cYhCmingcheng = "‘用户名称’"
        ElseIf cZdmc.ToUpper = "GroupId".ToUpper Then
            cYhCmingcheng = "‘用户组标识’"
        End If
        ' A blank value is refused for GroupName and GroupId but allowed for YhName.
        If cZdmc.ToUpper <> "YhName".ToUpper AndAlso
            (cZdValue.Trim = "") Then
            MessageBox.Show(cYhCmingcheng + "不能为空值！", "提示")
            Return False
        End If
        Dim cWhere As String = ""
        cWhere = cZdmc + "='" + z_SqlStr(cZdValue) + "'"
        Dim oRows() As DataRow = Nothing
        oRows = oTable.Select(cWhere)
        If oRows.Length > 1 Then
            MessageBox.Show(cZdValue + vbCrLf + cYhCmingcheng + "已有重名，需重新更改！。", "提示")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Computes a percentage from the close button's width against a base of 75; a width of 100
    ''' gives (100 - 75) * 100 / 100 + 100 = 125, and a width of 75 gives 100.
    ''' </summary>
    Private Function z_SysSizeLarge() As Integer

        Dim iOth As Integer
        Dim iWi As Integer
        iOth = 75
        iWi = butClose.Width

        Return CInt(Math.Round((iWi - iOth) * 100 / iWi, 0) + 100)
    End Function

    ''' <summary>
    ''' 改变本信息库中的信息时，引起另一信息库中信息更改的代码
    ''' </summary>
    ''' <param name="aCommand1"></param>
    ''' <param name="aCommand1a"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function z_ChangeOtherXxk(ByVal aCommand1() As String, ByVal aCommand1a() As String) As String
        ' The fixed third argument 0 is passed on as it is; callers ignore the returned string.
        Return modXxkAccessQx.z_ChangeOtherXxk(aCommand1, aCommand1a, 0)
    End Function

    ''' <summary>
    ''' 将字符串值中的单引号加倍，以便写入SQL语句的字符串常量中
    ''' </summary>
    ''' <param name="cValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function z_SqlStr(ByVal cValue As String) As String
        ' Doubling each quote keeps a value inside its quoted SQL or filter literal, so a'b
        ' becomes a''b.
        Return Replace(cValue, "'", "''")
    End Function

End Class
