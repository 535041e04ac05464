' Lets the user edit, for one group (zc_GroupId), a set of per-item settings read from wj5
' left-joined to YhzFwqx, so every item is listed whether or not the group has a stored row for
' it. The grid, two data-bound combos and the combo handlers all work on the same DataView through
' BindingContext, so every editor acts on the row under the grid's current position. When the grid
' moves to another row, DataGridView1_CurrentCellChanged copies that row into the editors, and
' each combo handler writes its value back. On OK, z_save calls z_UpdateYhzFwqx, which compares
' each edited row with its loaded version and runs all the Insert/Update statements in one call.
' If that call fails, the dialog stays open; closing any other way asks for confirmation.
Imports System.Collections.Generic
Imports System.Data
Imports System.Linq
Imports System.Windows.Forms
Imports dllCommon_cj.namEnvironment
Imports dllLihe_cj.Enums
Imports dllLihe_cj.modGlobal

Public Class forXmAccessQx


    ''' <summary>
    ''' The single view shared by the grid, the bound combos and every handler; each handler reads
    ''' the row through BindingContext(zo_XmqxView).Current.
    ''' </summary>
    Private zo_XmqxView As DataView
    ''' <summary>
    ''' Put into the join condition and into every WHERE and INSERT, so all reads and writes stay
    ''' within this group.
    ''' </summary>
    Private zc_GroupId As String

    ''' <summary>
    ''' These arrays hold enum names in the order GetNames returns them, and the combos are filled
    ''' from them; the code uses a combo's SelectedIndex and the array index of a name as the stored
    ''' integer value.
    ''' </summary>
    Private za_XmQx() As String
    Private za_Wjdj() As String
    Private za_XXfw() As String
    Private za_fjgl() As String
    Private za_Wjnr() As String
    ''' <summary>
    ''' Starts at -1 so the first call from Shown gets past the unchanged-position check; on an
    ''' empty view Position is also -1, so the handler returns at once.
    ''' </summary>
    Private zn_CurGridRow As Integer = -1

    Public Sub New(ByVal cXxkName As String, ByVal cYhzName As String, ByVal cGroupId As String)

        InitializeComponent()

        ' These must be filled before Load runs, because GetXmqxView and z_XmQxComboSet index into
        ' them.
        za_XmQx = System.Enum.GetNames(GetType(XmAccessQx))
        za_Wjdj = System.Enum.GetNames(GetType(Wjdj))
        za_XXfw = System.Enum.GetNames(GetType(XXfw))
        za_fjgl = System.Enum.GetNames(GetType(Fjgl))
        za_Wjnr = System.Enum.GetNames(GetType(Wjnr))

        Me.Text = cXxkName & " - " & Me.Text
        labYhzMc.Text = cYhzName
        zc_GroupId = cGroupId
    End Sub


    Private Sub forXmAccessQx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        HelpProvider1.SetHelpKeyword(Me, "114")

        ' The view has to exist before z_FreshGridView binds the grid and combos to it.
        zo_XmqxView = GetXmqxView()
        z_XmQxComboSet()
        z_FreshGridView()
        z_CtrlsBuju_Grid(DataGridView1)
    End Sub

    Private Sub forXmAccessQx_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        ' Fills the editor panel for the starting row once the form is visible; the -1 start value
        ' of zn_CurGridRow makes sure this first call is not skipped.
        DataGridView1_CurrentCellChanged(New Object, New System.EventArgs)
    End Sub

    Private Sub butOk_Click(sender As Object, e As EventArgs) Handles butOk.Click
        ' A failed save keeps the dialog open with the edits.
        If z_save() = False Then
            MessageBox.Show("更新源表有误！。" + vbCrLf + "没有将变更值保存到数据源，即变更操作无效！" + vbCrLf +
                          "数据源表可能是只读共享，或正被他人独占使用。", "提示")
            Exit Sub
        End If

        ' DialogResult is set before Close so that FormClosing skips the discard prompt.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub butCancel_Click(sender As Object, e As EventArgs) Handles butCancel.Click
        ' Closes without setting OK, so FormClosing asks whether to discard the edits.
        Me.Close()
    End Sub

    Private Sub forXmAccessQx_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            ' Answering anything other than Yes cancels the close; this covers the title-bar close
            ' button as well as Cancel.
            If MessageBox.Show("是否放弃编辑修改？", "提示", MessageBoxButtons.YesNo) <> System.Windows.Forms.DialogResult.Yes Then e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal, e.g. a'b becomes
    ''' a''b; Nothing gives "".
    ''' </summary>
    Private Function z_SqlStr(ByVal cVal As String) As String
        If cVal Is Nothing Then Return ""
        Return cVal.Replace("'", "''")
    End Function

    Private Function GetXmqxView() As DataView
        Dim cTmpSql, cTmpTbName As String
        Dim tmpTable As DataTable
        Dim tmpView As DataView = Nothing

        ' The left join keeps each wj5 row that passes the filter (bmc not '998' or '999', bzx =
        ' 0). Rows with no YhzFwqx record for this group come back with all b columns null,
        ' including UniqueKey.
        cTmpSql = "Select a.bmc, a.bxm, a.xmsx, a.bylms, b.XmQx_i, b.WjdjAllow_i, b.Yhfw_i, b.Yhfw_m, b.Zdfw_i, b.Zdfw_m, b.Fjgl_i, b.FLfw_i, b.Flfw_m, b.Wjnr_i, b.UniqueKey" &
            " from wj5 a Left Outer Join YhzFwqx b On a.bmc=b.bmc and b.GroupId='" & z_SqlStr(zc_GroupId) & "'" &
            " Where a.bmc<>'998' AND a.bmc<>'999' AND a.bzx=0"
        cTmpTbName = "cTb1"

        tmpTable = forXxkAccessQx.zo_DatumBus_0.GetXxkTable(cTmpSql, cTmpTbName)

        ' If the table comes back Nothing, the function returns Nothing and none of the columns
        ' below are added.
        If Not tmpTable Is Nothing Then
            forXxkAccessQx.zo_DatumBus_0.z_ChecYhzFwqx_bmc(tmpTable)

            Dim trow As DataRow
            Dim tmpCol As DataColumn

            '定义GridView控件显示数据列
            tmpCol = New DataColumn("Tmp_cWjdj", GetType(String))
            tmpTable.Columns.Add(tmpCol)
            tmpCol = New DataColumn("Tmp_cYhfw", GetType(String))
            tmpTable.Columns.Add(tmpCol)
            tmpCol = New DataColumn("Tmp_lYhmc", GetType(Boolean))
            tmpTable.Columns.Add(tmpCol)

            For Each trow In tmpTable.Rows
                ' A null UniqueKey marks a row not yet stored for this group. Filling defaults
                ' here means the later integer conversions and indexing never meet DBNull.
                If trow("UniqueKey") Is System.DBNull.Value Then
                    Dim enFwqxs As XmAccessQx

                    enFwqxs = dllLihe_cj.DatumDea_.z_GroupIdToXmQx(zc_GroupId)
                    ' When z_GroupIdToXmQx returns -1, the row falls back to XmAccessQx.看.
                    If enFwqxs = -1 Then
                        trow("XmQx_i") = XmAccessQx.看
                    Else
                        trow("XmQx_i") = enFwqxs
                    End If
                    trow("WjdjAllow_i") = Wjdj.Empty
                    trow("Yhfw_i") = 0 '无部门范围
                    trow("Yhfw_m") = ""
                    trow("Zdfw_i") = 0
                    trow("Zdfw_m") = ""
                    trow("Fjgl_i") = 0
                    trow("Flfw_i") = 0
                    trow("Flfw_m") = ""
                    trow("Wjnr_i") = 0
                End If

                ' The stored WjdjAllow_i value is used directly as an index into the name array.
                trow("Tmp_cWjdj") = za_Wjdj(CInt(trow("WjdjAllow_i")))
                ' Every nonzero Yhfw_i, for example 1 or 2, shows as the second name. The exact
                ' number stays in Yhfw_i and z_UpdateYhzFwqx reuses it.
                If trow("Yhfw_i") = 0 Then
                    trow("Tmp_cYhfw") = za_XXfw(0)
                Else
                    trow("Tmp_cYhfw") = za_XXfw(1)
                End If

                ' Runs one scalar query per row.
                trow("Tmp_lYhmc") = HasYhmc(trow("bmc").ToString.Trim)
                ' If the row has no Yhmc field, the display value is forced to the 无 name.
                If Not trow("Tmp_lYhmc") AndAlso trow("Tmp_cYhfw") <> XXfw.无.ToString Then trow("Tmp_cYhfw") = XXfw.无.ToString '计算可以设置的用户范围类型
            Next

            ' Every row, defaulted ones included, becomes Unchanged. So the save only touches rows
            ' edited afterwards, and DataRowVersion.Original returns these loaded or default
            ' values.
            tmpTable.AcceptChanges()

            tmpView = forXxkAccessQx.zo_DatumBus_0.CreaTbView(tmpTable, "xmsx")
        End If

        Return tmpView
    End Function


    ''' <summary>
    ''' Returns True when wj1b has a row for this bmc whose sx_zd equals the field name AutoValSxZd
    ''' gives for 用户名. A Nothing or empty scalar counts as no match.
    ''' </summary>
    Private Function HasYhmc(cBmc As String) As Boolean
        Dim cSql, cSx_zdYhmc As String, cTmp As String

        HasYhmc = False

        cSx_zdYhmc = dllLihe_cj.modSxAutoValue.AutoValSxZd(dllLihe_cj.modSxAutoValue.enuAutoValueSx.用户名, Nothing)
        cSql = "Select sx_zd From wj1b Where bmc='" & z_SqlStr(cBmc) & "' AND sx_zd='" & z_SqlStr(cSx_zdYhmc) & "'"
        cTmp = CStr(forXxkAccessQx.zo_DatumBus_0.GetExeScalar(cSql))

        If Not (cTmp Is Nothing OrElse cTmp.Length <= 0) Then HasYhmc = True
    End Function

    Private Sub z_XmQxComboSet()
        ' Because the combos are filled from the same arrays, SelectedIndex and Array.IndexOf of
        ' the display name give the same number. comXmqx is filled separately for each row in
        ' z_comXmqxInt.
        comWjdj.Items.AddRange(za_Wjdj)
        comYhfw_i.Items.AddRange(za_XXfw)
        comZdfw_i.Items.AddRange(za_XXfw)
        comFlfw_i.Items.AddRange(za_XXfw)
        comFjgl_i.Items.AddRange(za_fjgl)
        comWjnr_i.Items.AddRange(za_Wjnr)
    End Sub

    Private Sub z_FreshGridView()
        ' Turning off column generation means only the designer columns appear; the Bxm column is
        ' bound by name.
        DataGridView1.AutoGenerateColumns = False

        DataGridView1.Columns("Bxm").DataPropertyName = "Bxm"
        DataGridView1.DataSource = zo_XmqxView

        ' Only these two combos use data binding, to the display columns. The other combos are set
        ' in CurrentCellChanged and write back in their own SelectedIndexChanged handlers.
        comWjdj.DataBindings.Add("text", zo_XmqxView, "Tmp_cWjdj")
        comYhfw_i.DataBindings.Add("text", zo_XmqxView, "Tmp_cYhfw")

        With Me.BindingContext(zo_XmqxView)
            AddHandler .PositionChanged, AddressOf BindingManagerBase_PositionChanged
        End With
    End Sub

    Private Sub z_XmqxChanged(ByVal enXmQx As XmAccessQx)
        Dim tmpRowView As DataRowView
        tmpRowView = CType(Me.BindingContext(zo_XmqxView).Current, DataRowView)

        ' 看 and 導可 hide the extra panel whatever the row is.
        Select Case enXmQx
            Case XmAccessQx.看, XmAccessQx.导可
                Panel2.Visible = False
                Exit Sub
        End Select

        ' The "001" row never shows the panel; z_comXmqxInt also gives it only two choices.
        If tmpRowView("bmc") = "001" Then
            Panel2.Visible = False
        Else
            Panel2.Visible = True

            ' Both checks depend on the numeric order of the enum. Values up to 改Fj show the
            ' texFjgl text box in place of the combo, and values up to 改Wj show the comWjnr_i
            ' combo in place of the text box.
            If enXmQx <= XmAccessQx.改Fj Then
                texFjgl.Visible = True : comFjgl_i.Visible = False
            Else
                texFjgl.Visible = False : comFjgl_i.Visible = True
            End If

            If enXmQx <= XmAccessQx.改Wj Then
                texWjnr.Visible = False : comWjnr_i.Visible = True
            Else
                texWjnr.Visible = True : comWjnr_i.Visible = False
            End If
        End If
    End Sub


    Private Sub z_Yhfw_mEnable(enYhfw As XXfw)
        ' The button is enabled only for value 1, the second name.
        If enYhfw = 1 Then
            butYhfw_m.Enabled = True
        Else
            butYhfw_m.Enabled = False
        End If
    End Sub

    Private Sub z_Zdfw_mEnable(ByVal nZdfw As Integer)
        ' The button is enabled for any nonzero index, including -1 when nothing is selected.
        If nZdfw = 0 Then
            butZdfw_m.Enabled = False
        Else
            butZdfw_m.Enabled = True
        End If
    End Sub

    Private Sub z_Flfw_mEnable(ByVal nFlfw As Integer)
        If nFlfw = 0 Then
            butFlfw_m.Enabled = False
        Else
            butFlfw_m.Enabled = True
        End If
    End Sub

    Private Function z_save() As Boolean

        ' A negative result means the batch failed; butOk_Click then keeps the dialog open.
        If z_UpdateYhzFwqx() < 0 Then Return False

        Return True
    End Function


    Private Function z_UpdateYhzFwqx() As Integer
        Dim cTmpBmc, cNewValSql, cUniqueKey As String
        Dim unique_long As Long
        Dim nUniqueFoot, nValueFoot, nTmpYhfw, nTmpZdfw, nTmpFjgl, nTmpXmqx, nTmpWjdj, nTmpFlfw, nTmpWjnr As Integer
        Dim a_cSqlTexts() As String = Nothing, a_cSqlValuePara() As String = Nothing

        Dim drv As DataRowView
        Dim lValIsNew As Boolean

        ' Each new row gets its key from unique_long plus its own count, so three new rows use
        ' unique_long+1, +2 and +3.
        nUniqueFoot = 0 '唯一值后缀
        unique_long = UniqueLong() '时间数字
        ' Starts at -1 so the first ReDim Preserve makes arrays of length 1 and fills index 0.
        nValueFoot = -1 '后加数值
        For Each drv In zo_XmqxView
            ' EndEdit commits pending edits, such as those from the bound combos, so RowState
            ' reflects them before the Unchanged check.
            drv.EndEdit()
            If drv.Row.RowState = DataRowState.Unchanged Then Continue For

            cTmpBmc = drv("bmc").Trim
            cNewValSql = ""
            ' The first display name gives 0. Otherwise a stored 0 becomes 1, and a stored 1 or 2
            ' is kept. For example, switching a row stored with 0 to the second name saves 1.
            If drv("Tmp_cYhfw") = za_XXfw(0) Then
                nTmpYhfw = Array.IndexOf(za_XXfw, drv("Tmp_cYhfw"))
            ElseIf drv("Yhfw_i") = 0 Then
                nTmpYhfw = 1
            Else
                nTmpYhfw = drv("Yhfw_i")
            End If
            nTmpZdfw = drv("Zdfw_i")
            nTmpFjgl = drv("Fjgl_i")
            nTmpXmqx = drv("XmQx_i")
            ' If the name is not in the array, IndexOf returns -1.
            nTmpWjdj = Array.IndexOf(za_Wjdj, drv("Tmp_cWjdj"))
            nTmpFlfw = drv("Flfw_i")
            nTmpWjnr = drv("Wjnr_i")


            ' Rows not yet stored become an INSERT with empty text in the three *_m columns. The
            ' GoTo then goes to the *_m steps, which add a parameterised UPDATE only for text that
            ' is not empty.
            If drv("UniqueKey") Is System.DBNull.Value Then
                lValIsNew = True
                nUniqueFoot = nUniqueFoot + 1
                cUniqueKey = dllLihe_cj.modUniqueId.UniqueStr2(unique_long + nUniqueFoot)

                nValueFoot = nValueFoot + 1
                ReDim Preserve a_cSqlTexts(nValueFoot), a_cSqlValuePara(nValueFoot)

                a_cSqlTexts(nValueFoot) = "Insert Into YhzFwqx (bmc, GroupId, uniqueKey, Yhfw_i, Yhfw_m, Zdfw_i, Zdfw_m, Fjgl_i, XmQx_i, WjdjAllow_i, Flfw_i, Flfw_m, Wjnr_i)" _
                    & " values ('" & z_SqlStr(cTmpBmc) & "', '" & z_SqlStr(zc_GroupId) & "', '" & z_SqlStr(cUniqueKey) & "', " _
                    & nTmpYhfw.ToString & ", '', " & nTmpZdfw.ToString & ", '', " _
                    & nTmpFjgl.ToString & ", " & nTmpXmqx.ToString & ", " & nTmpWjdj.ToString _
                    & ", " & nTmpFlfw.ToString & ", '', " & nTmpWjnr.ToString & ")"
                ' Statements with no ? placeholder get this marker at the same index in the
                ' parameter array, which keeps the two arrays paired.
                a_cSqlValuePara(nValueFoot) = "--NO--NO"
                GoTo SetZdfw_m
            End If

            lValIsNew = False
            cUniqueKey = drv("uniqueKey").Trim
            Dim cV_Yhfw_m, cV_Zdfw_m, cV_Flfw_m As String
            Dim cValBmc As String

            ' The diff UPDATE matches on the original bmc, while the *_m updates below use the
            ' current bmc.
            cValBmc = drv.Row("bmc", DataRowVersion.Original).Trim

            ' Only columns whose value differs from the loaded version go into the SET list. For
            ' example, if only Fjgl_i changed from 0 to 2, the list is "Fjgl_i=2, ".
            If nTmpYhfw <> drv.Row("Yhfw_i", DataRowVersion.Original) Then
                cNewValSql = cNewValSql & "Yhfw_i=" & nTmpYhfw.ToString & ", "
            End If
            If nTmpZdfw <> drv.Row("Zdfw_i", DataRowVersion.Original) Then
                cNewValSql = cNewValSql & "Zdfw_i=" & nTmpZdfw.ToString & ", "
            End If
            If nTmpFjgl <> drv.Row("Fjgl_i", DataRowVersion.Original) Then
                cNewValSql = cNewValSql & "Fjgl_i=" & nTmpFjgl.ToString & ", "
            End If
            If nTmpXmqx <> drv.Row("XmQx_i", DataRowVersion.Original) Then
                cNewValSql = cNewValSql & "XmQx_i=" & nTmpXmqx.ToString & ", "
            End If
            If nTmpWjdj <> drv.Row("WjdjAllow_i", DataRowVersion.Original) Then
                cNewValSql = cNewValSql & "WjdjAllow_i=" & nTmpWjdj.ToString & ", "
            End If
            If nTmpFlfw <> drv.Row("Flfw_i", DataRowVersion.Original) Then
                cNewValSql = cNewValSql & "Flfw_i=" & nTmpFlfw.ToString & ", "
            End If
            If nTmpWjnr <> drv.Row("Wjnr_i", DataRowVersion.Original) Then
                cNewValSql = cNewValSql & "Wjnr_i=" & nTmpWjnr.ToString & ", "
            End If

            If cNewValSql.Length > 0 Then
                ' Removes the trailing ", ".
                cNewValSql = cNewValSql.Substring(0, cNewValSql.Length - 2)
                nValueFoot = nValueFoot + 1
                ReDim Preserve a_cSqlTexts(nValueFoot), a_cSqlValuePara(nValueFoot)
                a_cSqlTexts(nValueFoot) = "Update YhzFwqx Set " & cNewValSql & " Where bmc='" & z_SqlStr(cValBmc) & "' AND GroupId='" & z_SqlStr(zc_GroupId) & "'"
                a_cSqlValuePara(nValueFoot) = "--NO--NO"
            End If

SetZdfw_m:
            ' Text is written only when the matching *_i is above 0. New rows skip empty text,
            ' which the INSERT already stored as '', and existing rows skip text that has not
            ' changed.
            If nTmpZdfw > 0 Then
                cV_Zdfw_m = drv("Zdfw_m").Trim
                If lValIsNew AndAlso cV_Zdfw_m = "" Then GoTo SetYhfw_m
                If Not lValIsNew AndAlso cV_Zdfw_m = drv.Row("Zdfw_m", DataRowVersion.Original) Then GoTo SetYhfw_m

                nValueFoot = nValueFoot + 1
                ReDim Preserve a_cSqlTexts(nValueFoot), a_cSqlValuePara(nValueFoot)
                ' The text goes into the parameter array at the same index, in place of the ? in
                ' the statement.
                a_cSqlTexts(nValueFoot) = "Update YhzFwqx Set Zdfw_m= ? Where bmc='" & z_SqlStr(cTmpBmc) & "' AND GroupId='" & z_SqlStr(zc_GroupId) & "'"
                a_cSqlValuePara(nValueFoot) = cV_Zdfw_m
            End If

SetYhfw_m:
            If nTmpYhfw > 0 Then
                cV_Yhfw_m = drv("Yhfw_m").Trim
                If lValIsNew AndAlso cV_Yhfw_m = "" Then GoTo SetFlfw_m
                If Not lValIsNew AndAlso cV_Yhfw_m = drv.Row("Yhfw_m", DataRowVersion.Original) Then GoTo SetFlfw_m

                nValueFoot = nValueFoot + 1
                ReDim Preserve a_cSqlTexts(nValueFoot), a_cSqlValuePara(nValueFoot)
                a_cSqlTexts(nValueFoot) = "Update YhzFwqx Set Yhfw_m= ? Where bmc='" & z_SqlStr(cTmpBmc) & "' AND GroupId='" & z_SqlStr(zc_GroupId) & "'"
                a_cSqlValuePara(nValueFoot) = cV_Yhfw_m
            End If

SetFlfw_m:
            If nTmpFlfw > 0 Then
                cV_Flfw_m = drv("Flfw_m").Trim
                ' For the last text column, skipping means moving on to the next row.
                If lValIsNew AndAlso cV_Flfw_m = "" Then Continue For
                If Not lValIsNew AndAlso cV_Flfw_m = drv.Row("Flfw_m", DataRowVersion.Original) Then Continue For

                nValueFoot = nValueFoot + 1
                ReDim Preserve a_cSqlTexts(nValueFoot), a_cSqlValuePara(nValueFoot)
                a_cSqlTexts(nValueFoot) = "Update YhzFwqx Set Flfw_m= ? Where bmc='" & z_SqlStr(cTmpBmc) & "' AND GroupId='" & z_SqlStr(zc_GroupId) & "'"
                a_cSqlValuePara(nValueFoot) = cV_Flfw_m
            End If
        Next


        ' If no edited row produced a statement, nothing is sent and the result is 0.
        If Not a_cSqlTexts Is Nothing AndAlso a_cSqlTexts.Length > 0 Then
            Dim cResult As String
            cResult = forXxkAccessQx.zo_DatumBus_0.z_DatumOpera3FromArr(a_cSqlTexts, a_cSqlValuePara)
            ' Any non-empty result string counts as failure.
            If cResult <> "" Then Return -1

            ' The same statements are passed to z_ChangeOtherXxk only after a successful run, and
            ' only when zo_Wj8View has more than one row.
            If forXxkAccessQx.zo_Wj8View.Count > 1 Then z_ChangeOtherXxk(a_cSqlTexts, a_cSqlValuePara, 1)
        End If

        Return 0
    End Function


    Private Sub z_comXmqxInt(ByVal cBmc As String, ByVal nXmqx As Integer)
        Dim nComCount As Integer, a_cTmpText() As String

        nComCount = comXmqx.Items.Count
        ' The "001" row gets a two-item list and its value is capped at 1; for example, a stored 3
        ' shows as index 1. Other rows get the full name list, capped at its last index.
        If cBmc = "001" Then '是快捷方式
            If nXmqx > 1 Then nXmqx = 1
            If nComCount <> 2 Then
                a_cTmpText = {"无", "有"}
                z_comXmqxReAdd(a_cTmpText)
            End If
        Else
            If nXmqx > za_XmQx.Length - 1 Then nXmqx = za_XmQx.Length - 1
            If nComCount <> za_XmQx.Length Then z_comXmqxReAdd(za_XmQx)
        End If

        ' Setting SelectedIndex fires comXmqx_SelectedIndexChanged, so a capped value is written
        ' back into XmQx_i.
        comXmqx.SelectedIndex = nXmqx
    End Sub

    Private Sub z_comXmqxReAdd(ByVal arrItems() As String)

        ' The list is rebuilt only when the item count differs from what this row needs.
        comXmqx.Items.Clear()
        comXmqx.Items.AddRange(arrItems)
    End Sub


    Private Sub butHelp1_Click(sender As Object, e As EventArgs) Handles butHelp1.Click
        Help.ShowHelp(Me, "SlwlmmHelp.chm", HelpNavigator.TopicId, "114")
    End Sub

    Private Sub BindingManagerBase_PositionChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub DataGridView1_CurrentCellChanged(sender As Object, e As EventArgs) Handles DataGridView1.CurrentCellChanged
        ' Moving between cells of the same row does nothing; only a change of row reloads the
        ' editors.
        If Me.BindingContext(zo_XmqxView).Position = zn_CurGridRow Then Exit Sub
        zn_CurGridRow = Me.BindingContext(zo_XmqxView).Position

        Dim tmpXmQx As XmAccessQx, tmpYhfw As XXfw
        Dim tmpView As DataRowView
        tmpView = CType(Me.BindingContext(zo_XmqxView).Current, DataRowView)

        ' Setting each SelectedIndex below fires that combo's handler. The handlers write back
        ' only when the value differs, so just showing a row leaves it Unchanged.
        tmpXmQx = tmpView("XmQx_i")
        Call z_comXmqxInt(tmpView("bmc").Trim, tmpXmQx)
        ' When bylms is 0, the text box is shown in place of the combo.
        If tmpView("bylms") = 0 Then
            comWjdj.Visible = False : texWjdj.Visible = True
        Else
            comWjdj.Visible = True : texWjdj.Visible = False
        End If


        z_XmqxChanged(tmpXmQx)
        ' The stored integers are used directly as item indexes.
        comZdfw_i.SelectedIndex = tmpView("zdfw_i")
        comFlfw_i.SelectedIndex = tmpView("flfw_i")
        tmpYhfw = Array.IndexOf(za_XXfw, tmpView("Tmp_cYhfw"))

        z_Yhfw_mEnable(tmpYhfw)
        ' The Yhfw panel is usable only for rows where HasYhmc found a match.
        panYhfw.Enabled = tmpView("Tmp_lYhmc")

        comFjgl_i.SelectedIndex = tmpView("fjgl_i")
        ' Wjnr_i is capped at the last item index and written back, which marks the row edited.
        ' For example, with 5 items a stored 7 becomes 4.
        If tmpView("Wjnr_i") > comWjnr_i.Items.Count - 1 Then tmpView("Wjnr_i") = comWjnr_i.Items.Count - 1
        comWjnr_i.SelectedIndex = tmpView("Wjnr_i")

        labXmmc.Text = "修改编辑 - " & tmpView("bxm").trim
    End Sub

    Private Sub comXmqx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comXmqx.SelectedIndexChanged
        Dim tmpXmQx As Integer = comXmqx.SelectedIndex
        Dim tmpRowView As DataRowView
        tmpRowView = CType(Me.BindingContext(zo_XmqxView).Current, DataRowView)
        ' The value is assigned only when it differs, because any assignment marks the DataRow as
        ' Modified and would cause a save.
        If tmpRowView("XmQx_i") <> tmpXmQx Then tmpRowView("XmQx_i") = tmpXmQx

        Call z_XmqxChanged(tmpXmQx)
    End Sub

    Private Sub comZdfw_i_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comZdfw_i.SelectedIndexChanged
        Dim nTmpZdfw As Integer = comZdfw_i.SelectedIndex
        Call z_Zdfw_mEnable(nTmpZdfw)
        Dim tmpRowView As DataRowView
        tmpRowView = CType(Me.BindingContext(zo_XmqxView).Current, DataRowView)
        If tmpRowView("zdfw_i") <> nTmpZdfw Then tmpRowView("zdfw_i") = nTmpZdfw
    End Sub

    Private Sub comFlfw_i_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comFlfw_i.SelectedIndexChanged
        Dim nTmpFlfw As Integer = comFlfw_i.SelectedIndex
        Call z_Flfw_mEnable(nTmpFlfw)
        Dim tmpRowView As DataRowView
        tmpRowView = CType(Me.BindingContext(zo_XmqxView).Current, DataRowView)
        If tmpRowView("Flfw_i") <> nTmpFlfw Then tmpRowView("Flfw_i") = nTmpFlfw
    End Sub


    Private Sub comYhfw_i_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comYhfw_i.SelectedIndexChanged
        ' Only enables the button; the chosen name reaches Tmp_cYhfw through data binding.
        Dim enTmpYhfw As XXfw = comYhfw_i.SelectedIndex

        Call z_Yhfw_mEnable(enTmpYhfw)
    End Sub


    Private Sub comFjgl_i_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comFjgl_i.SelectedIndexChanged
        Dim nTmpFjgl As Integer = comFjgl_i.SelectedIndex
        Dim tmpRowView As DataRowView
        tmpRowView = CType(Me.BindingContext(zo_XmqxView).Current, DataRowView)
        If tmpRowView("Fjgl_i") <> nTmpFjgl Then tmpRowView("Fjgl_i") = nTmpFjgl
    End Sub


    Private Sub comWjnr_i_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comWjnr_i.SelectedIndexChanged
        Dim nTmpWjnr As Integer = comWjnr_i.SelectedIndex
        Dim tmpRowView As DataRowView
        tmpRowView = CType(Me.BindingContext(zo_XmqxView).Current, DataRowView)
        If tmpRowView("Wjnr_i") <> nTmpWjnr Then tmpRowView("Wjnr_i") = nTmpWjnr
    End Sub


    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

    End Sub

    Private Sub butFlfw_m_Click(sender As Object, e As EventArgs) Handles butFlfw_m.Click
        Dim drv As DataRowView, dlgres As DialogResult, forSeleFlfw1 As forSeleFlfw
        drv = CType(Me.BindingContext(zo_XmqxView).Current, DataRowView)
        Dim cXxkName As String = labYhzMc.Text & " → " & drv("bxm").Trim

        forSeleFlfw1 = New forSeleFlfw(drv("Flfw_i"), drv("Flfw_m").ToString.Trim, cXxkName, drv("bmc").ToString.Trim)
        dlgres = forSeleFlfw1.ShowDialog

        ' The returned text goes into Flfw_m. It is saved only if Flfw_i is above 0.
        If dlgres = DialogResult.OK Then drv("Flfw_m") = forSeleFlfw1.z_GetFlfw_m()
    End Sub

    Private Sub butZdfw_m_Click(sender As Object, e As EventArgs) Handles butZdfw_m.Click
        Dim drv As DataRowView, dlgres As DialogResult, forSeleZdfw1 As forSeleZdfw
        drv = CType(Me.BindingContext(zo_XmqxView).Current, DataRowView)
        Dim cXxkName As String = labYhzMc.Text & " → " & drv("bxm").Trim & " - 文件属性"

        forSeleZdfw1 = New forSeleZdfw(drv("Zdfw_m").ToString.Trim, cXxkName, drv("bmc").ToString.Trim)
        dlgres = forSeleZdfw1.ShowDialog

        If dlgres = DialogResult.OK Then
            Dim cSx_zd As String = ""
            ' Joins the sx_zd of each row marked sx_yh with CRLF. With fields A and C marked the
            ' result is "A", CRLF, "C"; with none marked it is "".
            For Each drv1 As DataRowView In forSeleZdfw1.zo_Wj1bView
                If drv1("sx_yh") = True Then
                    If cSx_zd = "" Then
                        cSx_zd = drv1("sx_zd").trim
                    Else
                        cSx_zd = cSx_zd & vbCrLf & drv1("sx_zd").trim
                    End If
                End If
            Next
            drv("Zdfw_m") = cSx_zd
        End If
    End Sub

    Private Sub butYhfw_m_Click(sender As Object, e As EventArgs) Handles butYhfw_m.Click
        Dim drv As DataRowView, dlgres As DialogResult, forSeleYhfw1 As forSeleYhfw
        drv = CType(Me.BindingContext(zo_XmqxView).Current, DataRowView)
        Dim cXxkName As String = labYhzMc.Text & " → " & drv("bxm").Trim & " - 用户范围"

        forSeleYhfw1 = New forSeleYhfw(drv("Yhfw_i"), drv("Yhfw_m").ToString.Trim, cXxkName)
        dlgres = forSeleYhfw1.ShowDialog
        If dlgres = DialogResult.OK Then
            ' Yhfw_i becomes 1 or 2 depending on radiForbid. At save this value is kept unless the
            ' display is set to the first name, which saves 0.
            If forSeleYhfw1.radiForbid.Checked Then
                drv("Yhfw_i") = 1
            Else
                drv("Yhfw_i") = 2
            End If

            ' Yhfw_m is rebuilt only when the dialog reports a change, by joining the first cell
            ' of each DataGridView3 row with CRLF.
            If forSeleYhfw1.zl_IsChanged Then
                Dim cYhfw_m As String = ""
                For Each dgvr As DataGridViewRow In forSeleYhfw1.DataGridView3.Rows
                    If cYhfw_m = "" Then
                        cYhfw_m = dgvr.Cells(0).Value.trim
                    Else
                        cYhfw_m = cYhfw_m & vbCrLf & dgvr.Cells(0).Value.trim
                    End If
                Next
                drv("Yhfw_m") = cYhfw_m
            End If
        End If
    End Sub

End Class
