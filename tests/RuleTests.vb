' forFlMult and the rules that the jobs rest on: the category tree's checks, the category list, the
' cleaning of repeated rights and the one-by-one retry of a batch.
Public Class RuleTests
    ''' <summary>
    ''' Each test gets its own folder and a fresh database file.
    ''' </summary>
    Private ReadOnly zc_Folder As String = NewFolder()
    Private ReadOnly zc_File As String = MakeXxk(zc_Folder)

    Private Function Wj2View() As DataView
        ' Categories of project 101 that have a code, ordered by flsx. Project 102 has none, as a
        ' later test uses.
        Return XxkBus(zc_Folder).GetXxkView("Select * From wj2 Where bmc='101' AND wjfl<>''", "wj2", "flsx")
    End Function

    <Fact>
    Public Sub TheCategoryDialogShowsTheTreeAndGivesBackTheCheckedCategories()
        ' Tree node keys are "FL" followed by the category code, and the passed "0101" is checked
        ' when the dialog opens.
        Using oForm As forFlMult = Shown(New forFlMult(Wj2View(), "0101"))
            Dim oTree As cjTreeMult = oForm.FlTreeMult
            Assert.Equal({"采购", "销售"}, oTree.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
            Assert.True(oTree.Nodes("FL01").Nodes("FL0101").Checked)
            oTree.Nodes("FL02").Checked = True
            ' z_GetCheckedWjfl returns the checked names joined with "; " and their codes joined
            ' with ",".
            Assert.Equal({"设备; 销售", "0101,02"}, oTree.z_GetCheckedWjfl())
            Click(oForm, "butConfirm")
            Assert.Equal(DialogResult.OK, oForm.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub AnEmptyCategoryListIsToldAndClosesTheDialog()
        ' Project 102 has no categories, so the dialog reports this and closes itself.
        Dim oView As DataView = XxkBus(zc_Folder).GetXxkView("Select * From wj2 Where bmc='102'", "wj2", "flsx")
        Dim oResult As DialogResult, bCallerOpen As Boolean
        Dim oCaller As New Form, oDialog As forFlMult = Nothing
        ' The dialog is shown modally from a running caller form. After it returns, BeginInvoke
        ' records whether the caller is still visible and then closes it, which ends
        ' Application.Run.
        AddHandler oCaller.Shown,
            Sub()
                oDialog = New forFlMult(oView, "")
                oResult = oDialog.ShowDialog()
                oCaller.BeginInvoke(Sub()
                                        bCallerOpen = oCaller.Visible
                                        oCaller.Close()
                                    End Sub)
            End Sub
        ' The first two handlers let the caller and the dialog open untouched, and the message box
        ' is answered OK.
        Dim aMess As List(Of String) = Run(Sub() Application.Run(oCaller), Sub(f) Return, Sub(f) Return, Answer(DialogResult.OK))
        Assert.StartsWith("当前项目没有设置‘文件分类’", aMess.Single())
        ' The dialog returns No and is disposed, while its caller stays open.
        Assert.Equal(DialogResult.No, oResult)
        Assert.True(bCallerOpen AndAlso oDialog.IsDisposed)
    End Sub

    <Fact>
    Public Sub CheckingACategoryUnchecksItsChildrenAndParents()
        Using oForm As forFlMult = Shown(New forFlMult(Wj2View(), "0101"))
            Dim oTree As cjTreeMult = oForm.FlTreeMult
            ' Checking the parent unchecks its child. Checking the child again unchecks the
            ' parent, so only 0101 remains.
            oTree.Nodes("FL01").Checked = True
            Assert.False(oTree.Nodes("FL01").Nodes("FL0101").Checked)
            oTree.Nodes("FL01").Nodes("FL0101").Checked = True
            Assert.False(oTree.Nodes("FL01").Checked)
            Assert.Equal({"设备", "0101"}, oTree.z_GetCheckedWjfl())
        End Using
    End Sub

    <Fact>
    Public Sub NoMoreThan62CharactersOfCategoriesAreChecked()
        Dim oTable As New DataTable("wj2")
        oTable.Columns.Add("wjfl", GetType(String))
        oTable.Columns.Add("flsm", GetType(String))
        ' 21 categories, coded 10 to 30.
        For i As Integer = 10 To 30
            oTable.Rows.Add(CStr(i), "类" & i)
        Next
        ' Range(10, 20) presets codes 10 to 29, which take 59 characters once joined with commas.
        ' The dialog treats this as full, so checking 30 is refused with a message and undone.
        Using oForm As forFlMult = Shown(New forFlMult(oTable.DefaultView, String.Join(",", Enumerable.Range(10, 20))))
            Dim oTree As cjTreeMult = oForm.FlTreeMult
            Dim aMess As List(Of String) = Run(Sub() oTree.Nodes("FL30").Checked = True, Answer(DialogResult.OK))
            Assert.Equal({"当前同时选中的‘分类’数量已经饱和，不能增加新的选中项！"}, aMess)
            Assert.False(oTree.Nodes("FL30").Checked)
            ' Unchecking 29 makes room, so 30 is then accepted.
            oTree.Nodes("FL29").Checked = False
            oTree.Nodes("FL30").Checked = True
            Assert.True(oTree.Nodes("FL30").Checked)
            Assert.Empty(Run(Sub()
                                 ' z_New rebuilds the tree with only 10 checked, so checking 30
                                 ' shows no message.
                                 oTree.z_New(oTable.DefaultView, 0, "10")
                                 oTree.Nodes("FL30").Checked = True
                             End Sub))
            Assert.True(oTree.Nodes("FL10").Checked AndAlso oTree.Nodes("FL30").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub TheCategoryRangeComesBackAsALineList()
        ' forSeleFlfw reads through the shared zo_DatumBus_0, so the test sets it here and resets
        ' it afterwards to keep other tests clear of it.
        forXxkAccessQx.zo_DatumBus_0 = XxkBus(zc_Folder)
        Using oForm As forSeleFlfw = Shown(New forSeleFlfw(1, "0101" & vbCrLf & "02", "标题", "101"))
            ' The range comes back as codes on separate lines. Unchecking a code drops its line,
            ' and with none left the result is "".
            Assert.Equal("0101" & vbCrLf & "02", oForm.z_GetFlfw_m())
            oForm.FlTreeMult.Nodes("FL02").Checked = False
            Assert.Equal("0101", oForm.z_GetFlfw_m())
            oForm.FlTreeMult.Nodes("FL01").Nodes("FL0101").Checked = False
            Assert.Equal("", oForm.z_GetFlfw_m())
        End Using
        forXxkAccessQx.zo_DatumBus_0 = Nothing
    End Sub

    <Fact>
    Public Sub RepeatedRightsOfAProjectAreCutToTheLastOne()
        ' Two rights rows for project 101 and group G1, and one for project 102.
        RunSql(zc_File, "Insert Into YhzFwqx (bmc, GroupId, UniqueKey) Values ('101', 'G1', '_A'), ('101', 'G1', '_B'), ('102', 'G1', '_C')")
        Dim oBus As claDatumBus2 = XxkBus(zc_Folder)
        Dim oTable As DataTable = oBus.GetXxkTable("Select bmc, UniqueKey From YhzFwqx", "cTb1")
        ' Of the repeated 101/G1 rows, only the last, _B, stays in the database, and the passed
        ' table is cut to the same two rows.
        oBus.z_ChecYhzFwqx_bmc(oTable)
        Assert.Equal({"101|_B", "102|_C"}, Rows(zc_File, "Select bmc, UniqueKey From YhzFwqx Order By bmc"))
        Assert.Equal(2, oTable.Rows.Count)
    End Sub

    <Fact>
    Public Sub AFailingBatchIsRetriedOneByOneAndNamesTheFailingCommands()
        Dim aSql() As String = {"Update YhCode Set MmNote='a' Where YhName='admin'", "Insert Into NoSuchTable Values (1)", "Update YhCode Set MmNote= ? Where YhName='zhang'"}
        ' "--NO--NO" marks a command with no parameter; only the third command binds "b" to its ?.
        Dim aPara() As String = {"--NO--NO", "--NO--NO", "b"}
        Dim cRet As String = XxkBus(zc_Folder).z_DatumOpera3FromArr(aSql, aPara, Enums.DatumOperDetail.ExecHaveCommit, 1)
        ' The batch fails on the second command and is retried one command at a time. The result
        ' names only that command, followed by a new line, and the other two still take effect.
        Assert.Equal(aSql(1) & ControlChars.NewLine, cRet)
        Assert.Equal({"admin|a", "zhang|b"}, Rows(zc_File, "Select YhName, MmNote From YhCode Order By YhName"))
    End Sub
End Class
