' Builds a dialog that lists the given strings as a column of radio buttons and reports which
' position was chosen. The constructor sets the titles, sizes Panel1 to fit and adds one button
' per item, named Radio_ plus its index, with the first one checked. The confirm click reads the
' index back from the checked button's name into zn_Index and then closes through z_close(1).
Imports dllLihe_cj

Public Class forCommRadio

#Region "自定义属性"
    Public zn_Index As Integer = -1     '窗体的索引
#End Region

#Region "初始化窗体 aArr-内容数组 cTitle-窗体标题（可选）"
    ''' <summary>
    ''' 初始化窗体
    ''' </summary>
    Public Sub New(ByVal aArr As String(), ByVal cTitle1 As String, ByVal cTitle2 As String _
                  , ByVal nFlag As Integer)
        InitializeComponent()
        If cTitle1.Length > 0 Then Me.Text = cTitle1
        If cTitle2.Length > 0 Then
            Me.CjLabel1.Text = cTitle2
        Else
            Me.CjLabel1.Visible = False
            Me.Panel1.Top = Me.CjLabel1.Top
        End If
        Dim nCount As Integer = aArr.Length
        Dim nTop As Integer, nLeft As Integer
        nLeft = 6 : nTop = 6
        Dim h As Integer
        h = 22
        ' Height is a 6 top margin plus 22 per row plus 6 below, so three items give 6+66+6=78.
        Me.Panel1.Height = nTop + h * nCount + 6   '创建RadioButton
        For i As Integer = 0 To nCount - 1
            Dim radNew As New cjRadioButton
            radNew.AutoSize = True
            radNew.Text = aArr(i)
            radNew.Name = "Radio_" + i.ToString
            radNew.Left = nLeft
            radNew.Top = nTop + i * h
            Me.Panel1.Controls.Add(radNew)
            If i = 0 Then radNew.Checked = True     '默认选择第一个
        Next
    End Sub
#End Region

#Region "加载窗体"
    Private Sub forCommRadio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
         Handles MyBase.Load

    End Sub
#End Region

#Region "点击确认"
    Private Shadows Sub butConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConfirm.Click
        Dim objCtl As cjRadioButton
        For Each objCtl In Me.Panel1.Controls
            If objCtl.Checked Then      '返回Index
                ' Parses the digits after Radio_, so Radio_12 yields 12.
                Me.zn_Index = CInt(Val(objCtl.Name.Substring("Radio_".Length)))
                Exit For
            End If
        Next

        ' Stays -1 when no button is checked, as with an empty array.
        If Me.zn_Index < 0 Then     '没有选择子项
            MessageBox.Show("没有选择操作项！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.z_close(1)       '关闭当前窗体
    End Sub
#End Region

End Class
