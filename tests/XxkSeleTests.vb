' forXxkSele after its Load: choosing the information databases and checking the access to them.
Public Class XxkSeleTests
    ''' <summary>forXxkSele behind the registration check: its Load (the data set dialogs and the
    ''' check) is left out, and the wj8 view is the one the test made.</summary>
    Private Class forXxkSeleBehindCheck
        Inherits forXxkSele

        ''' <summary>
        ''' With an empty body the base OnLoad is never called, so the Load event is not raised and
        ''' no Load handler of forXxkSele runs; the test's wj8 view stays the one the form reads.
        ''' </summary>
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        End Sub
    End Class

    ''' <summary>
    ''' Sets the global wj8 view before the form is made, then shows the form without a modal loop
    ''' and lets it load.
    ''' </summary>
    Private Function Choose(ByVal ParamArray aRows() As String) As forXxkSele
        modGloba2.shaWJ8_v = Wj8View(aRows)
        Return Shown(New forXxkSeleBehindCheck())
    End Function

    <Fact>
    Public Sub TheDatabasesAreListedInOrderAndTheChosenOnesAreOpened()
        Dim c1 As String = NewFolder(), c2 As String = NewFolder()
        MakeXxk(c1)
        MakeXxk(c2)
        ' The last fields are xxksx: 库甲 30, 库乙 5, 库丙 12. So the grid should be ordered 库乙, 库丙, 库甲.
        Using oForm As forXxkSele = Choose("库甲|" & c1 & "|admin|pw1||||30", "库乙|" & c2 & "|admin|pw1||||5", "库丙|" & c1 & "|zhang|pw2||||12")
            Assert.Equal({"库乙", "库丙", "库甲"}, oForm.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray())
            ' The form rewrites xxksx in the shared view as 1, 2, 3, following the grid order.
            Assert.Equal({1, 2, 3}, modGloba2.shaWJ8_v.Cast(Of DataRowView)().Select(Function(r) CInt(r("xxksx"))).ToArray())
            Assert.Equal("admin", oForm.Pan1texYhmc.Text)
            ' PerformClick raises Click only on a button that can be selected, which needs it to
            ' be visible.
            oForm.butNext.Visible = True
            ' Moves from 库乙 (admin, c2) to the next row, 库丙 (zhang, c1).
            Click(oForm, "butNext")
            Assert.Equal("zhang", oForm.Pan1texYhmc.Text)
            Assert.Equal(c1, oForm.Pan1FolderBrowser1.texDirectory.Text)

            oForm.DataGridView1.ClearSelection()
            oForm.DataGridView1.Rows(0).Selected = True
            ' Rows 0 and 2 (库乙 and 库甲) are chosen, skipping 库丙, so a non-adjacent selection is
            ' tested.
            oForm.DataGridView1.Rows(2).Selected = True
            Dim aChosen() As String = Nothing, cTitle As String = Nothing
            ' The first window, the multi-selection question, gets Yes. The second, the access
            ' window, is read and then closed. Only the question has a message text.
            Dim aMess As List(Of String) = Run(
                Sub() Click(oForm, "butConfirm"),
                Answer(DialogResult.Yes),
                Sub(f)
                    ' Sorted, so the assertion does not depend on the order in which the form adds
                    ' the chosen rows.
                    aChosen = forXxkAccessQx.zo_Wj8View.Cast(Of DataRowView)().Select(Function(r) CStr(r("xxkmc"))).OrderBy(Function(c) c).ToArray()
                    cTitle = CType(f, forXxkAccessQx).labXxkName.Text
                    f.Close()
                End Sub)
            Assert.Equal({"当前选中了多个信息库，是否要统一设置这些信息库？"}, aMess)
            Assert.Equal({"库乙", "库甲"}, aChosen)
            Assert.EndsWith("（共计2个信息库）", cTitle)
            Assert.True(oForm.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Three rows are each confirmed alone: 错码 uses the wrong password pw9, 无库 points to an empty
    ''' folder with no database file, and 普通 signs in as zhang, whose group is G1 rather than
    ''' Unlimited.
    ''' </summary>
    <Fact>
    Public Sub ADatabaseWithoutFullAccessIsRefused()
        Dim cFolder As String = NewFolder()
        MakeXxk(cFolder)
        Using oForm As forXxkSele = Choose("错码|" & cFolder & "|admin|pw9", "无库|" & NewFolder() & "|admin|pw1", "普通|" & cFolder & "|zhang|pw2")
            Dim aMess As New List(Of String)
            For i As Integer = 0 To 2
                oForm.DataGridView1.ClearSelection()
                oForm.DataGridView1.Rows(i).Selected = True
                ' Each refusal is a single message box, answered with OK.
                aMess.AddRange(Run(Sub() Click(oForm, "butConfirm"), Answer(DialogResult.OK)))
            Next
            Assert.Equal({"信息库名称：错码" & vbCrLf & "连接信息库失败！" & vbCrLf & "用户名或密码有误，或信息库路径不对，或网络不通。",
                          "信息库名称：无库" & vbCrLf & "连接信息库失败！" & vbCrLf & "用户名或密码有误，或信息库路径不对，或网络不通。",
                          "信息库名称：普通" & vbCrLf & "当前用户没有""完全""访问权限，需重新输入具有完全访问权限的用户名和密码！"}, aMess)
        End Using
    End Sub
End Class
