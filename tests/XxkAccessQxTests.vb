' forXxkAccessQx: user groups, users, group members and project rights of the chosen databases.
Public Class XxkAccessQxTests
    ''' <summary>
    ''' A fresh database for each test. As the assertions show, it holds groups G1 (编辑组) and
    ''' Unlimited (管理员组), admin/pw1 in Unlimited and zhang/pw2 in G1.
    ''' </summary>
    Private ReadOnly zc_Folder As String = NewFolder()
    Private ReadOnly zc_File As String = MakeXxk(zc_Folder)

    Private Function Groups() As String()
        ' Each group as GroupId|GroupName|GroupNote, ordered by id.
        Return Rows(zc_File, "Select GroupId, GroupName, GroupNote From YhzCode Order By GroupId")
    End Function

    ''' <summary>Selects the group named cName in the first tab.</summary>
    Private Sub SelectGroup(ByVal oForm As forXxkAccessQx, ByVal cName As String)
        ' The group view is shared through forXxkAccessQx.zo_YhzView, so moving its binding
        ' position changes the form's current group. FindIndex gives -1 when no group has the
        ' name.
        Dim oView As DataView = forXxkAccessQx.zo_YhzView
        oForm.BindingContext(oView).Position = oView.Cast(Of DataRowView)().ToList().FindIndex(Function(r) CStr(r("GroupName")) = cName)
    End Sub

    ''' <summary>Opens the second tab and selects the user named cName.</summary>
    Private Sub SelectUser(ByVal oForm As forXxkAccessQx, ByVal cName As String)
        ' The user grid sits on the second tab, so that tab is chosen first.
        oForm.TabControl1.SelectedIndex = 1
        Dim oView As DataView = CType(oForm.DataGridView2.DataSource, DataView)
        oForm.BindingContext(oView).Position = oView.Cast(Of DataRowView)().ToList().FindIndex(Function(r) CStr(r("YhName")) = cName)
    End Sub

    ''' <summary>Answers the member dialog (forYhzYhfw): the first member leaves the group.</summary>
    Private Function RemoveFirstMember() As Action(Of Form)
        Return Sub(f)
                   Dim oBhyh As forYhzYhfw = CType(f, forYhzYhfw)
                   ' DataGridView3 lists the group's current members.
                   oBhyh.DataGridView3.Rows(0).Selected = True
                   Click(oBhyh, "butDel")
                   Click(oBhyh, "butConfirm")
               End Sub
    End Function

    <Fact>
    Public Sub GroupsAreAddedEditedCancelledAndDeleted()
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(XxkView(zc_Folder)))
            Click(oForm, "but1Add")
            Type(oForm.Pan1texYhzmc, "一组")
            Type(oForm.Pan1ediNote, "新组" & vbCrLf & "备注")
            Click(oForm, "but1Save")
            ' After saving, the added group is the last row of the view, so its new id is read
            ' from there.
            Dim cId As String = CStr(forXxkAccessQx.zo_YhzView.Cast(Of DataRowView)().Last()("GroupId"))
            Assert.Contains(cId & "|一组|新组" & vbCrLf & "备注", Groups())

            ' Editing only the name keeps the two-line note.
            Click(oForm, "but1Edit")
            Type(oForm.Pan1texYhzmc, "销售组")
            Click(oForm, "but1Save")
            Assert.Contains(cId & "|销售组|新组" & vbCrLf & "备注", Groups())

            Click(oForm, "but1Edit")
            Type(oForm.Pan1texYhzmc, "别名")
            ' Cancel restores the name in the view and writes nothing.
            Click(oForm, "but1Cancel")
            Assert.Equal("销售组", forXxkAccessQx.zo_YhzView.Cast(Of DataRowView)().Last()("GroupName"))
            Assert.Contains(cId & "|销售组|新组" & vbCrLf & "备注", Groups())

            ' The added group is still current, so Delete, confirmed with OK, removes it and
            ' leaves only the two starting groups.
            Run(Sub() Click(oForm, "but1Delete"), Answer(DialogResult.OK))
            Assert.Equal({"G1|编辑组|编辑", "Unlimited|管理员组|"}, Groups())
        End Using
    End Sub

    <Fact>
    Public Sub ACancelledEditFollowedByAPlainSaveKeepsTheOldValues()
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(XxkView(zc_Folder)))
            ' A cancelled edit, then a new edit saved without typing, must not write back the
            ' cancelled "别名" or "pw9".
            SelectGroup(oForm, "编辑组")
            Click(oForm, "but1Edit")
            Type(oForm.Pan1texYhzmc, "别名")
            Click(oForm, "but1Cancel")
            Click(oForm, "but1Edit")
            ClickFocused(oForm.but1Save)
            SelectUser(oForm, "zhang")
            Click(oForm, "but2Edit")
            Type(oForm.Pan2texXxkMm, "pw9")
            Click(oForm, "but2Cancel")
            Click(oForm, "but2Edit")
            ' The password box gets focus before the save, so the save follows leaving a box that
            ' holds the restored value.
            oForm.Pan2texXxkMm.Focus()
            ClickFocused(oForm.but2Save)
        End Using
        ' Both tables keep their starting rows.
        Assert.Equal({"G1|编辑组|编辑", "Unlimited|管理员组|"}, Groups())
        Assert.Equal({"admin|pw1|Unlimited||1|0", "zhang|pw2|G1||1|0"}, Users())
    End Sub

    <Fact>
    Public Sub TheGroupIdIsReadOnlyOnceAnAddedGroupIsSaved()
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(XxkView(zc_Folder)))
            Click(oForm, "but1Add")
            ' The id can be typed while the group is being added and becomes read-only once it is
            ' saved.
            Assert.False(oForm.texYhzId.ReadOnly)
            Type(oForm.Pan1texYhzmc, "一组")
            Click(oForm, "but1Save")
            Assert.True(oForm.texYhzId.ReadOnly)
        End Using
    End Sub

    <Fact>
    Public Sub AnEmptyOrRepeatedGroupNameAndTheBuiltInOrUsedGroupsAreRefused()
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(XxkView(zc_Folder)))
            Dim aMess As List(Of String) = Run(
                Sub()
                    ' Six messages come in order, each answered OK: an empty name on save and a
                    ' duplicate 编辑组. Deleting 管理员组 asks, then refuses it as a built-in group.
                    ' Deleting 编辑组 asks, then refuses because zhang still belongs to it.
                    Click(oForm, "but1Add")
                    Click(oForm, "but1Save")
                    Type(oForm.Pan1texYhzmc, "编辑组")
                    Click(oForm, "but1Save")
                    ' Cancel ends the add, so the selections and deletes that follow act on
                    ' existing groups.
                    Click(oForm, "but1Cancel")
                    SelectGroup(oForm, "管理员组")
                    Click(oForm, "but1Delete")
                    SelectGroup(oForm, "编辑组")
                    Click(oForm, "but1Delete")
                End Sub,
                Answer(DialogResult.OK), Answer(DialogResult.OK), Answer(DialogResult.OK), Answer(DialogResult.OK), Answer(DialogResult.OK), Answer(DialogResult.OK))
            Assert.Equal({"‘用户组名称’不能为空值！", "编辑组" & vbCrLf & "‘用户组名称’已有重名，需重新更改！。", "删除当前行的记录？",
                          "是信息库固有的‘用户组’，不能删除！", "删除当前行的记录？",
                          "在‘用户’数据表中还有属于当前‘用户组’的用户，需先删除这些用户后，才能删除本‘用户组’！。"}, aMess)
            Assert.Equal({"G1|编辑组|编辑", "Unlimited|管理员组|"}, Groups())
        End Using
    End Sub
    Private Function Rights() As String()
        ' Every rights column of each YhzFwqx row, joined with "|" in this order.
        Return Rows(zc_File, "Select bmc, GroupId, XmQx_i, WjdjAllow_i, Yhfw_i, Yhfw_m, Zdfw_i, Zdfw_m, Fjgl_i, Flfw_i, Flfw_m, Wjnr_i From YhzFwqx")
    End Function

    Private Function Users() As String()
        ' Each user as YhName|AccessMm|GroupId|MmNote|Yhcan_i|IsForbid_i, ordered by name.
        Return Rows(zc_File, "Select YhName, AccessMm, GroupId, MmNote, Yhcan_i, IsForbid_i From YhCode Order By YhName")
    End Function

    <Fact>
    Public Sub UsersAreFilteredAddedEditedAndDeleted()
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(XxkView(zc_Folder)))
            oForm.TabControl1.SelectedIndex = 1
            ' Filter entry 2 leaves only zhang; entry 0 then shows every user again.
            oForm.combYhfw.SelectedIndex = 2
            Assert.Equal({"zhang"}, CType(oForm.DataGridView2.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CStr(r("YhName"))).ToArray())
            oForm.combYhfw.SelectedIndex = 0

            Click(oForm, "but2Add")
            Type(oForm.Pan2texYhmc, "li")
            ' The apostrophe in the password is stored as typed.
            Type(oForm.Pan2texXxkMm, "p'w")
            Type(oForm.Pan2ediNote, "新" & vbCrLf & "用户")
            ' Group entry 1 is G1. The saved row shows Yhcan_i 1 and IsForbid_i 0, which were not
            ' set here.
            oForm.Pan2comGroup.SelectedIndex = 1
            Click(oForm, "but2Save")
            Assert.Contains("li|p'w|G1|新" & vbCrLf & "用户|1|0", Users())
            ' The new user is appended after the existing ones in the grid's view, not sorted in.
            Assert.Equal({"admin", "zhang", "li"}, CType(oForm.DataGridView2.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CStr(r("YhName"))).ToArray())

            SelectUser(oForm, "li")
            Click(oForm, "but2Edit")
            Type(oForm.Pan2texXxkMm, "pw3")
            ' Forbid entry 1 is stored as IsForbid_i 1.
            oForm.Pan2comIsForbid.SelectedIndex = 1
            Click(oForm, "but2Save")
            Assert.Contains("li|pw3|G1|新" & vbCrLf & "用户|1|1", Users())

            SelectUser(oForm, "li")
            ' Deleting li, confirmed with OK, leaves the two starting users.
            Run(Sub() Click(oForm, "but2Delete"), Answer(DialogResult.OK))
            Assert.Equal({"admin|pw1|Unlimited||1|0", "zhang|pw2|G1||1|0"}, Users())
        End Using
    End Sub

    <Fact>
    Public Sub ANewUserGetsOnlyTheValuesTypedForIt()
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(XxkView(zc_Folder)))
            oForm.TabControl1.SelectedIndex = 1
            Click(oForm, "but2Add")
            Type(oForm.Pan2texYhmc, "li")
            ' Only a name is typed. The password and note stay empty, the group is Unlimited,
            ' Yhcan_i is 1 and IsForbid_i is 0.
            ClickFocused(oForm.but2Save)
        End Using
        Assert.Contains("li||Unlimited||1|0", Users())
    End Sub

    <Fact>
    Public Sub AfterTheLastUserIsDeletedAPlainSaveKeepsTheNowCurrentUser()
        ' sun is added with Yhcan_i 0 and IsForbid_i 1.
        RunSql(zc_File, "Insert Into YhCode Values ('sun', 'p5', 'Unlimited', '_K5', '', 0, 1)")
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(XxkView(zc_Folder)))
            SelectUser(oForm, "sun")
            ' Deleting sun moves the current row to another user. Editing that user and saving
            ' without changes must not copy sun's values onto it.
            Run(Sub() Click(oForm, "but2Delete"), Answer(DialogResult.OK))
            Click(oForm, "but2Edit")
            Click(oForm, "but2Save")
        End Using
        Assert.Equal({"admin|pw1|Unlimited||1|0", "zhang|pw2|G1||1|0"}, Users())
    End Sub

    <Fact>
    Public Sub TheLastAdministratorIsNeitherForbiddenNorDeletedAndADoubleBytePasswordIsRefused()
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(XxkView(zc_Folder)))
            Dim aMess As List(Of String) = Run(
                Sub()
                    ' admin is the only administrator. Forbidding it is refused on save, and
                    ' Delete asks and is then refused. Typing Chinese into the password box is
                    ' refused at once. Four OK answers cover these.
                    SelectUser(oForm, "admin")
                    Click(oForm, "but2Edit")
                    oForm.Pan2comIsForbid.SelectedIndex = 1
                    Click(oForm, "but2Save")
                    Click(oForm, "but2Cancel")
                    Click(oForm, "but2Delete")
                    Click(oForm, "but2Edit")
                    Type(oForm.Pan2texXxkMm, "密码")
                End Sub,
                Answer(DialogResult.OK), Answer(DialogResult.OK), Answer(DialogResult.OK), Answer(DialogResult.OK))
            Assert.Equal({"当前用户是唯一的具有‘管理员’权限的用户，因此不能设置为‘禁用’！", "删除当前行的记录？",
                          "必须保留至少一条记录的访问权限是‘管理员组’的记录！，故不能删除本记录。", "在密码栏中不能有中文，或双字节字符！"}, aMess)
            Assert.Equal({"admin|pw1|Unlimited||1|0", "zhang|pw2|G1||1|0"}, Users())
        End Using
    End Sub

    <Fact>
    Public Sub WritesStillPassAfterTheSignedInAdministratorIsRenamed()
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(XxkView(zc_Folder)))
            SelectUser(oForm, "admin")
            Click(oForm, "but2Edit")
            Type(oForm.Pan2texYhmc, "root")
            Dim aMess As List(Of String) = Run(Sub() Click(oForm, "but2Save"), Answer(DialogResult.OK))
            Assert.Contains("root", aMess.Single())
            oForm.TabControl1.SelectedIndex = 0
            Click(oForm, "but1Edit")
            Type(oForm.Pan1ediNote, "改后")
            Click(oForm, "but1Save")
        End Using
        Assert.Contains("Unlimited|管理员组|改后", Groups())
        Assert.Contains("root|pw1|Unlimited||1|0", Users())
    End Sub

    <Fact>
    Public Sub MembersMoveInAndOutOfAGroup()
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(XxkView(zc_Folder)))
            ' In the member dialog, DataGridView2 lists users outside the group. Its first row,
            ' zhang, is added, and admin is then removed.
            SelectGroup(oForm, "管理员组")
            Dim aMess As List(Of String) = Run(
                Sub() Click(oForm, "but1Bhyh"),
                Sub(f)
                    Dim oBhyh As forYhzYhfw = CType(f, forYhzYhfw)
                    oBhyh.DataGridView2.Rows(0).Selected = True
                    Click(oBhyh, "butAdd")
                    oBhyh.DataGridView3.ClearSelection()
                    oBhyh.DataGridView3.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "admin").Selected = True
                    Click(oBhyh, "butDel")
                    Click(oBhyh, "butConfirm")
                End Sub,
                Answer(DialogResult.OK))
            ' The message names zhang, and the credentials held in zo_DatumBus_0.Mima switch to
            ' zhang, now the administrator group's member. The member box lists zhang followed by
            ' a line break.
            Assert.Contains("用户名称：  zhang", aMess.Single())
            Assert.StartsWith("zhang~,~pw2~,~", forXxkAccessQx.zo_DatumBus_0.Mima)
            Assert.Equal("zhang" & vbCrLf, oForm.edi1Bhyh.Text)
        End Using
        ' admin is left with an empty group, and zhang moves to Unlimited.
        Assert.Equal({"admin|pw1|||1|0", "zhang|pw2|Unlimited||1|0"}, Users())
    End Sub

    <Fact>
    Public Sub TheLastMemberOfTheAdministratorGroupStays()
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(XxkView(zc_Folder)))
            SelectGroup(oForm, "管理员组")
            Dim aMess As List(Of String) = Run(
                Sub() Click(oForm, "but1Bhyh"),
                RemoveFirstMember(),
                Answer(DialogResult.OK))
            ' Removing admin, the group's only member, is refused with one message, and nothing
            ' changes.
            Assert.Equal({"用户名称：admin" & vbCrLf & "该用户是‘管理员组’中的唯一用户，不能变更！"}, aMess)
        End Using
        Assert.Equal({"admin|pw1|Unlimited||1|0", "zhang|pw2|G1||1|0"}, Users())
    End Sub

    <Fact>
    Public Sub MembersChangeWhereTheAdministratorsAreInTheOtherAdministratorGroup()
        ' The administrator group and its users are moved to the id "_0123456789".
        RunSql(zc_File, "Update YhzCode Set GroupId='_0123456789' Where GroupId='Unlimited'", "Update YhCode Set GroupId='_0123456789' Where GroupId='Unlimited'")
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(XxkView(zc_Folder)))
            SelectGroup(oForm, "编辑组")
            ' Removing zhang from 编辑组 shows no message, with the administrators in the other
            ' group; zhang is left with an empty group.
            Assert.Empty(Run(Sub() Click(oForm, "but1Bhyh"), RemoveFirstMember()))
        End Using
        Assert.Equal({"admin|pw1|_0123456789||1|0", "zhang|pw2|||1|0"}, Users())
    End Sub

    <Fact>
    Public Sub AGroupsProjectRightsAndRangesAreInsertedThenUpdated()
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(XxkView(zc_Folder)))
            SelectGroup(oForm, "编辑组")
            Run(Sub() Click(oForm, "but1XmSet"),
                Sub(f)
                    Dim oXm As forXmAccessQx = CType(f, forXmAccessQx)
                    Dim oView As DataView = CType(oXm.DataGridView1.DataSource, DataView)
                    ' The project list shows three projects, and position 1 is 合同.
                    Assert.Equal({"快捷方式", "合同", "图纸"}, oView.Cast(Of DataRowView)().Select(Function(r) CStr(r("bxm"))).ToArray())
                    oXm.BindingContext(oView).Position = 1
                    Assert.Equal("修改编辑 - 合同", oXm.labXmmc.Text)
                    ' Sets XmQx_i 3, Zdfw_i 1 and Flfw_i 1. Typing "有" into the user range box
                    ' gives Yhfw_i 2, as the saved row shows. The three range buttons open the
                    ' dialogs that the next handlers answer, in order.
                    oXm.comXmqx.SelectedIndex = 3
                    oXm.comZdfw_i.SelectedIndex = 1
                    oXm.comFlfw_i.SelectedIndex = 1
                    Type(oXm.comYhfw_i, "有")
                    Click(oXm, "butYhfw_m")
                    Click(oXm, "butZdfw_m")
                    Click(oXm, "butFlfw_m")
                    Click(oXm, "butOk")
                End Sub,
                Sub(f)
                    Dim oYh As forSeleYhfw = CType(f, forSeleYhfw)
                    oYh.DataGridView2.ClearSelection()
                    ' Row 1 of the user list, zhang, becomes the user range, stored in Yhfw_m.
                    oYh.DataGridView2.Rows(1).Selected = True
                    Click(oYh, "butAdd")
                    oYh.radiCan.Checked = True
                    Click(oYh, "butConfirm")
                End Sub,
                Sub(f)
                    ' Marking row 1 of the field view gives the field range Je.
                    CType(f, forSeleZdfw).zo_Wj1bView(1)("sx_yh") = True
                    Click(f, "butConfirm")
                End Sub,
                Sub(f)
                    Dim oTree As TreeView = CType(f, forSeleFlfw).FlTreeMult
                    ' The checked 0101 and 02 are stored as lines in Flfw_m.
                    oTree.Nodes("FL01").Nodes("FL0101").Checked = True
                    oTree.Nodes("FL02").Checked = True
                    Click(f, "butConfirm")
                End Sub)
            ' One row for project 101 and G1 holds every choice made above.
            Assert.Equal({"101|G1|3|0|2|zhang|1|Je|0|1|0101" & vbCrLf & "02|0"}, Rights())

            Run(Sub() Click(oForm, "but1XmSet"),
                Sub(f)
                    Dim oXm As forXmAccessQx = CType(f, forXmAccessQx)
                    ' Reopening shows the stored XmQx_i 3. Changing it to 2 and Zdfw_i to 0
                    ' updates the same single row and keeps the stored ranges.
                    oXm.BindingContext(oXm.DataGridView1.DataSource).Position = 1
                    Assert.Equal(3, oXm.comXmqx.SelectedIndex)
                    oXm.comXmqx.SelectedIndex = 2
                    oXm.comZdfw_i.SelectedIndex = 0
                    Click(oXm, "butOk")
                End Sub)
            Assert.Equal({"101|G1|2|0|2|zhang|0|Je|0|1|0101" & vbCrLf & "02|0"}, Rights())
        End Using
    End Sub

    <Fact>
    Public Sub AFailedSaveOfTheRightsIsToldAndKeepsTheDialogOpen()
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(XxkView(zc_Folder)))
            SelectGroup(oForm, "编辑组")
            Dim bOpen As Boolean
            Dim aMess As List(Of String) = Run(Sub() Click(oForm, "but1XmSet"),
                Sub(f)
                    Dim oXm As forXmAccessQx = CType(f, forXmAccessQx)
                    oXm.BindingContext(oXm.DataGridView1.DataSource).Position = 1
                    oXm.comXmqx.SelectedIndex = 3
                    ' Renaming the rights table while the dialog is open makes the save fail.
                    RunSql(zc_File, "Alter Table YhzFwqx Rename To YhzFwqx_")
                    Click(oXm, "butOk")
                    ' After the failure the dialog is still visible. Cancel then asks whether to
                    ' drop the edits, answered Yes.
                    bOpen = oXm.Visible
                    Click(oXm, "butCancel")
                End Sub,
                Answer(DialogResult.OK), Answer(DialogResult.Yes))
            Assert.StartsWith("更新源表有误！", aMess(0))
            Assert.Equal("是否放弃编辑修改？", aMess(1))
            Assert.True(bOpen)
        End Using
    End Sub

    <Fact>
    Public Sub AChangeIsOfferedOnceAndRepeatedOnTheOtherDatabasesAndOnTheBackup()
        Dim cOther As String = NewFolder(), cBackup As String = NewFolder()
        Dim cOtherFile As String = MakeXxk(cOther), cBackupFile As String = MakeXxk(cBackup)
        ' 库1 carries extra fields that end in the backup folder, and 库2 is a second database; the
        ' form works on both rows.
        Dim oView As DataView = Wj8View("库1|" & zc_Folder & "|admin|pw1|2|1|" & cBackup, "库2|" & cOther & "|admin|pw1")
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(oView))
            Dim aMess As List(Of String) = Run(
                Sub()
                    Click(oForm, "but1Add")
                    Type(oForm.Pan1texYhzmc, "三组")
                    Click(oForm, "but1Save")
                    Click(oForm, "but1Edit")
                    Type(oForm.Pan1ediNote, "备注")
                    Click(oForm, "but1Save")
                End Sub,
                Answer(DialogResult.Yes))
            Assert.Equal({"当前信息库变更操作已经完成，是否统一变更其它选中的信息库？"}, aMess)
        End Using
        ' The new group and its note reach the current, the other and the backup databases.
        For Each cFile As String In {zc_File, cOtherFile, cBackupFile}
            Assert.Contains("三组|备注", Rows(cFile, "Select GroupName, GroupNote From YhzCode"))
        Next
    End Sub

    <Fact>
    Public Sub AnotherDatabasesOnlyUnrestrictedUserIsNotDeleted()
        Dim cOther As String = NewFolder(), cOtherFile As String = MakeXxk(cOther)
        ' boss is in Unlimited in both databases. In the other one admin moves to G1, leaving boss
        ' as that database's only Unlimited user.
        RunSql(zc_File, "Insert Into YhCode Values ('boss', 'pw9', 'Unlimited', '_K9', '', 1, 0)")
        RunSql(cOtherFile, "Insert Into YhCode Values ('boss', 'pw9', 'Unlimited', '_K9', '', 1, 0)", "Update YhCode Set GroupId='G1' Where YhName='admin'")
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(XxkView(zc_Folder, cOther)))
            SelectUser(oForm, "boss")
            ' The delete is confirmed with OK and the repeat is accepted with Yes. boss leaves the
            ' first database but stays in the other.
            Run(Sub() Click(oForm, "but2Delete"), Answer(DialogResult.OK), Answer(DialogResult.Yes))
        End Using
        Assert.DoesNotContain("boss|pw9|Unlimited||1|0", Users())
        Assert.Contains("boss|pw9|Unlimited||1|0", Rows(cOtherFile, "Select YhName, AccessMm, GroupId, MmNote, Yhcan_i, IsForbid_i From YhCode"))
    End Sub
    <Fact>
    Public Sub TheGroupButtonsFollowTheChosenGroupAndNotTheUserFilter()
        ' 空组 is a group with no users.
        RunSql(zc_File, "Insert Into YhzCode Values ('G2', '空组', '')")
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(XxkView(zc_Folder)))
            oForm.TabControl1.SelectedIndex = 1
            ' User filter entry 3 is chosen before returning to the group tab, to show that the
            ' group buttons ignore it.
            oForm.combYhfw.SelectedIndex = 3
            oForm.TabControl1.SelectedIndex = 0
            SelectGroup(oForm, "空组")
            Click(oForm, "but1Edit")
            Click(oForm, "but1Cancel")
            ' After an edit and cancel on 空组, Rights and Delete are enabled. The rights dialog is
            ' titled with the selected group, and its Cancel is answered Yes.
            Assert.True(oForm.but1XmSet.Enabled AndAlso oForm.but1Delete.Enabled)
            Dim cTitle As String = Nothing
            Run(Sub() Click(oForm, "but1XmSet"),
                Sub(f)
                    cTitle = CType(f, forXmAccessQx).labYhzMc.Text
                    Click(f, "butCancel")
                End Sub,
                Answer(DialogResult.Yes))
            Assert.Equal("空组", cTitle)
        End Using
    End Sub
End Class
