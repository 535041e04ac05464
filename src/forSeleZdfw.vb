' A selection dialog lists the wj1b field attributes for one bmc, ordered by sx_sx, and shows a
' check box per field. Fields named in the cZdfw_m list start checked. The constructor builds the
' view and then binds it to the grid. Confirm calls z_close(1), while Cancel only closes the form.
Imports dllCommon_cj.namArrays
Imports dllLihe_cj
Public Class forSeleZdfw
    Inherits for_Model1

    Public zo_Wj1bView As DataView  '文件属性表
    ''' <summary>
    ''' The view must be built before FreshGridView binds it to the grid.
    ''' </summary>
    Public Sub New(ByVal cZdfw_m As String, ByVal cTitle As String, ByVal cBmc As String)
        '此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        Me.labTitle.Text = cTitle
        zo_Wj1bView = GetWj1bView(cZdfw_m, cBmc)
        FreshGridView()
    End Sub
    Private Sub forSeleZdfw_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.HelpProvider1.SetHelpKeyword(Me, "102")
        Call z_CtrlsBuju_Grid(Me.DataGridView1)   '设置CtrlsBuju表中控件的布局信息
    End Sub

    Private Sub butCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Call Me.Close()
    End Sub

    Private Sub butConfirm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butConfirm.Click
        Call Me.z_close(1)
    End Sub

    Private Function GetWj1bView(ByVal cZdfw_m As String, ByVal cBmc As String) As DataView
        Dim oView As DataView = Nothing   '视图
        Dim oTable As DataTable   '表
        Dim cSelect As String   '选择语句
        Dim cTbname As String   '表名
        Dim oRowV As DataRowView   '记录
        Dim cCriter As String, oRows() As DataRow, i As Integer

        ' Single quotes are doubled so a bmc containing an apostrophe stays a valid literal.
        cSelect = "Select sx_yh, sx_mc, sx_zd, sx_sx From wj1b Where bmc='" & Replace(cBmc, "'", "''") & "'"
        cTbname = "Wj1b"
        oTable = forXxkAccessQx.zo_DatumBus_0.GetXxkTable(cSelect, cTbname)
        oView = forXxkAccessQx.zo_DatumBus_0.CreaTbView(oTable, "sx_sx")

        ' Every row is cleared first, so only the names listed in cZdfw_m end up checked.
        For Each oRowV In oView
            oRowV("sx_yh") = False
        Next

        '根据排除项添入
        Dim asZdfw() As String = CType(StrToArr(cZdfw_m, False), String())
        ' Only the first row whose sx_zd matches each name is checked. Names with no match are
        ' skipped, and a repeated name sets the same row again.
        If asZdfw Is Nothing = False AndAlso asZdfw.Length > 0 Then
            oTable = oView.Table
            With asZdfw
                For i = 0 To .Length - 1
                    cCriter = "sx_zd='" & Replace(asZdfw(i), "'", "''") & "'"
                    oRows = oTable.Select(cCriter)
                    If oRows Is Nothing = False AndAlso oRows.Length > 0 Then
                        oRows(0).Item("sx_yh") = True
                    End If
                Next
            End With
        End If
        ' This sets every row's RowState to Unchanged, so the preset flags count as the starting
        ' values.
        oView.Table.AcceptChanges()   '一定要做，否则不行
        GetWj1bView = oView
    End Function
    Private Sub FreshGridView()
        ' With auto-generation off, only the designer's sx_yh and sx_mc columns appear, and sx_zd
        ' and sx_sx stay out of view.
        Me.DataGridView1.AutoGenerateColumns = False   '2008-01-12加
        Me.DataGridView1.Columns("sx_yh").DataPropertyName = "sx_yh"
        Me.DataGridView1.Columns("sx_mc").DataPropertyName = "sx_mc"
        Me.DataGridView1.DataSource = zo_Wj1bView
    End Sub

End Class
