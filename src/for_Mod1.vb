''' <summary>
''' Rescales two split containers when first shown. z_close closes the form, setting DialogResult to
''' OK only for type 1.
''' </summary>
Public Class for_Mod1

    Private Sub for_Mod1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        z_CtrlsBuju_bc()
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.Close()
    End Sub

    Private Sub butConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConfirm.Click

    End Sub
    Public Sub z_close(ByVal nCloseType As Int32)
        If nCloseType = 1 Then DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
    Private Sub z_CtrlsBuju_bc()
        Dim nHeigSpli, nWidtSpli As Integer

        If dllLihe_cj.modGlobal.shaSysSizeLarge < 110 Then Exit Sub
        nHeigSpli = SpliForm.Height - SpliForm.SplitterDistance
        ' Assigning the Double product to an Integer rounds it. Example: Height 500, distance 400
        ' gives 100; at 125 that becomes 25, so the distance drops to 375 and the lower panel
        ' grows.
        nHeigSpli *= (dllLihe_cj.modGlobal.shaSysSizeLarge / 100 - 1)
        SpliForm.SplitterDistance -= nHeigSpli

        nWidtSpli = SpliBottom.Width - SpliBottom.SplitterDistance
        ' Same scaling across the width, widening the right-hand panel.
        nWidtSpli *= (dllLihe_cj.modGlobal.shaSysSizeLarge / 100 - 1)
        SpliBottom.SplitterDistance -= nWidtSpli
    End Sub
End Class
