''' <summary>
''' Password gate for opening a data set. A combo box lists the rows of a two-column array, and the
''' stored password of the selected row is reloaded whenever the selection changes. Confirm checks
''' the typed password. With flag 1 it may then create a missing data set and save a changed choice
''' before calling z_close(1). One failure counter is shared by Confirm and the settings button.
''' Flag 2 locks the selection and hides the settings button.
''' </summary>
Public Class forStartPW

    Private zn_Flag As Integer

    Private zn_CurrDataConll As Integer = 0

    Private zc_PassWord As String = ""
    ''' <summary>
    ''' Incremented on each failed check by either button and never reset. Confirm stops accepting
    ''' attempts at 5 failures and the settings button at 8.
    ''' </summary>
    Protected zn_Times As Integer = 0

    Private _aDataConll As String(,)
    ''' <summary>
    ''' Fixed at 1. It is passed as a string to SaveDataConll and as a number to forDataConll and
    ''' FromDataConllFile.
    ''' </summary>
    Private zn_DataConllChoice As Integer
    Property za_DataConll() As Array
        Get
            Return _aDataConll
        End Get
        Set(ByVal Value As Array)
            _aDataConll = Value
        End Set
    End Property
    Sub New(ByVal nCurrDataConll As Integer, ByVal aDataConl_1 As Array, ByVal nFlag As Integer)
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        zn_DataConllChoice = 1

        zn_Flag = nFlag
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        zn_CurrDataConll = nCurrDataConll
        _aDataConll = aDataConl_1
        ' This call must come after the array is assigned because z_CombSjjInt reads za_DataConll.
        ' nCurrDataConll must be a valid row index, or setting SelectedIndex throws.
        Me.z_CombSjjInt(zn_CurrDataConll)
        If zn_Flag = 2 Then
            Me.combSjj.Enabled = False
            Me.butSjjSet.Visible = False
        End If
    End Sub

    Private Sub forStartPW_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.HelpProvider1.SetHelpKeyword(Me, "43")
        Call z_Init()

    End Sub

    Protected Sub z_CombSjjInt(ByVal nIndex As Integer)
        Me.combSjj.Items.Clear()
        Dim a As Integer
        For a = 0 To za_DataConll.GetLength(0) - 1
            Me.combSjj.Items.Add(za_DataConll(a, 0))
        Next
        Me.combSjj.SelectedIndex = nIndex
    End Sub
    Private Sub z_Init()
        ' Column 1 of the array holds the data set path and column 0 its display name. Changing
        ' the selection reloads the password; the counter goes on, so switching data sets does
        ' not restart the count.
        Dim fname As String = za_DataConll(Me.combSjj.SelectedIndex, 1)
        zc_PassWord = claPubuni2.GetPassWord(fname)

        texMm.Text = ""
        Me.ErrorProvider1.SetError(texMm, "")
    End Sub
    Private Function z_CheckMm() As Boolean
        ' Only the typed text is trimmed; the stored password is compared exactly as loaded.
        If Me.texMm.Text.Trim = Me.zc_PassWord Then
            Return True
        End If
        zn_Times = zn_Times + 1
        Return False
    End Function
    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Call z_close(0)
    End Sub

    Private Sub butConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConfirm.Click
        If z_CheckMm() = False Then
            ' After the fifth failure the counter is 5, so the check fails. The form then closes
            ' with z_close(0) instead of showing the error again.
            If zn_Times < 5 Then
                ErrorProvider1.SetError(texMm, "密码有误!")
                Exit Sub
            End If
            Call z_close(0)
            Exit Sub

        End If
        If zn_Flag = 1 Then
            Dim nChoice As Integer = combSjj.SelectedIndex
            Dim cName As String = za_DataConll(nChoice, 0)
            Dim cPath As String = za_DataConll(nChoice, 1)

            ' Declining the prompt or a failed creation leaves the form open. Neither case counts
            ' as a failed attempt.
            If modDataConll.DTConllExist(cPath) = False Then

                Dim cMess As String = "数据集名称：" & cName & vbCrLf & "数据集路径：" & cPath & vbCrLf & vbCrLf & _
                "在该路径中没有数据集，是否新建数据集？"
                If MessageBox.Show(cMess, "提示", MessageBoxButtons.YesNo) <> System.Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If

                If modDataConll.CreateDTConll(cPath) = False Then
                    Exit Sub
                End If
            End If
            ' The choice is saved only when it differs from the index the form was opened with.
            If Me.zn_CurrDataConll <> nChoice Then
                modDataConll.SaveDataConll(zn_DataConllChoice.ToString, nChoice, za_DataConll, 1)
            End If

        End If
        Call z_close(1)



    End Sub

    Private Sub texMm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles texMm.TextChanged
        Me.ErrorProvider1.SetError(texMm, "")

    End Sub

    Private Sub combSjj_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combSjj.SelectedIndexChanged
        Call z_Init()
    End Sub

    Private Sub butSjjSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSjjSet.Click
        If z_CheckMm() = False Then
            If zn_Times < 8 Then
                MessageBox.Show("密码有误！。", "提示", MessageBoxButtons.OK)
                Exit Sub
            End If
            Call z_close(0)
            Exit Sub
        End If


        Dim iForm As New forDataConll(Me.za_DataConll, Me.zn_DataConllChoice, Me.combSjj.SelectedIndex)
        iForm.ShowDialog()
        ' The array is reloaded from file after the dialog closes. The dialog's own array and
        ' selection decide whether the current data set changes, which happens only when that
        ' row's path differs from the global path.
        Call modDataConll.FromDataConllFile(zn_DataConllChoice, 0, Me.za_DataConll)
        Dim nIndex As Integer = iForm.combSjj.SelectedIndex
        If iForm.za_DataConll(nIndex, 1) <> dllLihe_cj.modGlobal.shaDataConllPath Then
            Call modDataConll.CurrDataConllSet(nIndex, iForm.za_DataConll)
        End If
        iForm.Dispose()

        ' The combo box is rebuilt on the dialog's selection, then the password is reloaded for
        ' it.
        Call z_CombSjjInt(nIndex)
        Call z_Init()


    End Sub

End Class
