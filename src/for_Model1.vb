''' <summary>
''' Base form whose z_close closes the window, setting DialogResult to OK only when passed 1; other
''' values leave the result unchanged.
''' </summary>
Public Class for_Model1
    Public zal_ReturnVal As ArrayList
    Private Sub for_Model1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

#Region "确认,取消"
    '关闭
    Public Sub z_close(ByVal nCloseType As Integer)
        If nCloseType = 1 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Sub
#End Region
End Class
