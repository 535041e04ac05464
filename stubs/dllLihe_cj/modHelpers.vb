' Stand-in for the maker's library dllLihe_cj: small helpers the program calls.
Public Module modLiheJudge
    ''' <summary>True for an http:// or https:// address.</summary>
    Public Function IsWebPath(ByVal cPath As String) As Boolean
        Dim c As String = cPath.Trim()
        Return c.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse
            c.StartsWith("https://", StringComparison.OrdinalIgnoreCase)
    End Function
End Module

Public Module modUniqueId
    Private zn_Last As Long = 0

    ''' <summary>A rising number made from the time.</summary>
    Public Function UniqueLong() As Long
        SyncLock GetType(modUniqueId)
            Dim n As Long = DateTime.Now.Ticks
            If n <= zn_Last Then n = zn_Last + 1
            zn_Last = n
            Return n
        End SyncLock
    End Function

    ''' <summary>A key text made from nVal.</summary>
    Public Function UniqueStr2(ByVal nVal As Long) As String
        Return "_" & Hex(nVal)
    End Function

    Public Function UniqueStr() As String
        Return UniqueStr2(UniqueLong())
    End Function
End Module

Public Module modNoWaitMess
    ''' <summary>Shows cText on oForm while a long step runs; NoShow takes it away.</summary>
    Public Function ShowMess(ByVal cText As String, ByVal oForm As Form) As Label
        Dim oLabel As New Label With {.Text = cText, .AutoSize = True, .BorderStyle = BorderStyle.FixedSingle}
        oForm.Controls.Add(oLabel)
        oLabel.Left = (oForm.ClientSize.Width - oLabel.Width) \ 2
        oLabel.Top = (oForm.ClientSize.Height - oLabel.Height) \ 2
        oLabel.BringToFront()
        oLabel.Refresh()
        Return oLabel
    End Function

    Public Sub NoShow(ByVal oLabel As Label)
        oLabel.Parent.Controls.Remove(oLabel)
        oLabel.Dispose()
    End Sub
End Module

Public Module modSxAutoValue
    ''' <summary>The fields whose values are filled in automatically.</summary>
    Public Enum enuAutoValueSx
        用户名
    End Enum

    ''' <summary>The wj1b field code (sx_zd) of an automatic field.</summary>
    Public Function AutoValSxZd(ByVal enSx As enuAutoValueSx, ByVal oWj1bView As Object) As String
        Select Case enSx
            Case enuAutoValueSx.用户名
                Return "Auto_Yhmc"
        End Select
        Return ""
    End Function
End Module

''' <summary>
''' Stand-in for the maker's registration reader. This is a licence check: the stand-in holds no
''' registration, so it never finds one and records nothing.
''' </summary>
Public Class claZchm
    Public Sub z_GetZchm(ByVal bShow As Boolean, ByVal nCode As Integer)
        ' No registration is held here, so there is nothing to record.
    End Sub

    ''' <summary>The registration found: always none ("").</summary>
    Public Shared Function GetZCHM1() As String
        Return ""
    End Function
End Class
