''' <summary>
''' A password-change dialog that stays locked until the old-password box, trimmed, matches the
''' password given to the constructor; a match unlocks confirm, user name and new password. The
''' constructor stores that password, which both the load check and the text-change check read.
''' </summary>
Public Class forPassWord
    Private zc_PWord_old As String
    Public Sub New(ByVal cPWord_old As String, ByVal cUserName As String, ByVal nFlag As Integer)
        'nFlag:0=集团登陆,1=普通用户登陆
        Call InitializeComponent()
        zc_PWord_old = cPWord_old
        texUserName.Text = cUserName
        If nFlag = 0 Then
        Else
            ' Flag 1 hides the user-name field; 0 and any other value leave it shown.
            If nFlag = 1 Then
                labUserName.Visible = False
                texUserName.Visible = False
            End If
        End If
    End Sub

    Private Sub forPassWord_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no stored old password, the match check runs at once instead of waiting for typing.
        If zc_PWord_old.Length = 0 Then Call texOldPWord_TextChanged(New Object, New System.EventArgs)
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.Close()
    End Sub

    Private Sub butConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConfirm.Click
        z_close(1)
    End Sub


    Private Sub texOldPWord_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles texOldPWord.TextChanged
        If texOldPWord.Text.Trim() = zc_PWord_old Then
            texOldPWord.Enabled = False
            butConfirm.Enabled = True
            texUserName.Enabled = True
            texPassWord.Enabled = True
            ' The new-password box starts filled with the old password.
            texPassWord.Text = zc_PWord_old
        End If
    End Sub
End Class
