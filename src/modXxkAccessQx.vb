' Replays a batch of SQL change commands against each library listed in forXxkAccessQx's view
' after its first row. z_ChangeOtherXxk asks once for confirmation and remembers the answer in a
' shared flag on that form. For each library it passes the commands through z_ChecCommandArr,
' which blanks any user deletion that z_CanYhCode rejects, then runs them through a per-library
' business object, gathering errors into one message.
Option Explicit On
Imports dllLihe_cj
Imports dllCommon_cj

Public Class modXxkAccessQx

    ''' <summary>
    ''' Walks the view in order and returns the trimmed GroupId at position nIndex, or Nothing if
    ''' nIndex is negative or past the last row.
    ''' </summary>
    Public Shared Function z_GetGroupId(oYhzView As DataView, ByVal nIndex As Integer) As String
        Dim cGroupId As String = Nothing
        If nIndex < 0 Then Return cGroupId
        Dim i As Integer = -1
        For Each orow As DataRowView In oYhzView
            i += 1
            If i = nIndex Then
                cGroupId = CStr(orow("GroupId").Trim)
                Exit For
            End If
        Next
        Return cGroupId
    End Function
    ''' <summary>
    ''' 变更其它信息库
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function z_ChangeOtherXxk(aCommand1() As String, aCommand1a() As String, ByVal nFlag As Integer) As String
        z_ChangeOtherXxk = ""
        If aCommand1 Is Nothing OrElse aCommand1.Length <= 0 Then Exit Function

        ' After one Yes the shared flag stays True, so later calls run without asking; No returns
        ' an empty result.
        If forXxkAccessQx.zl_ChangeOtherXxk = False Then
            Dim nResult As DialogResult = _
            MessageBox.Show("当前信息库变更操作已经完成，是否统一变更其它选中的信息库？", "提示", MessageBoxButtons.YesNo)
            If nResult <> DialogResult.Yes Then
                Exit Function
            End If
            forXxkAccessQx.zl_ChangeOtherXxk = True
        End If
        '-- 从aCommand1(aCommand1a)中排除(1)用户删除条码；
        If aCommand1a Is Nothing Then
            ' A missing companion array becomes one "--NO--NO" entry per command so both arrays
            ' keep equal length.
            ReDim aCommand1a(aCommand1.Length - 1)
            For i As Integer = 0 To aCommand1.Length - 1
                aCommand1a(i) = "--NO--NO"
            Next
        End If
        ' Row 0 is skipped; each later library gets its own filtered copy because a deletion may
        ' be allowed in one library but not another.
        For i As Integer = 1 To forXxkAccessQx.zo_Wj8View.Count - 1
            '-- 从aCommand1()中排除(1)用户删除条码；
            Dim aCommand1_copy() As String = z_ChecCommandArr(forXxkAccessQx.zo_Wj8View(i), aCommand1)
            Dim oDatumBus As claDatumBus2 = claDatumBusi.CreaDatumBus2(forXxkAccessQx.zo_Wj8View(i))

            Dim cResult As String = oDatumBus.z_DatumOpera3FromArr(aCommand1_copy, aCommand1a, Enums.DatumOperDetail.Add, 1)
            If cResult <> "" Then z_ChangeOtherXxk += ControlChars.NewLine & forXxkAccessQx.zo_Wj8View(i)("xxkmc") & vbCrLf & cResult & vbCrLf
        Next
    End Function

    Private Shared Function z_ChecCommandArr(ByVal oWj8RowV As DataRowView, ByVal aCommand() As String) As String()
        ' Cloning leaves the caller's array intact for the next library; rejected commands become
        ' empty strings, so the array keeps its length.
        Dim aCommand_copy() As String = CType(aCommand.Clone, String())

        For i As Integer = 0 To aCommand_copy.Length - 1

            If z_CanYhCode(oWj8RowV, aCommand_copy(i)) = False Then

                aCommand_copy(i) = ""
            End If
        Next
        Return aCommand_copy
    End Function

    Private Shared Function z_CanYhCode(ByVal oWj8RowV As DataRowView, ByVal cCommand1 As String) As Boolean
        Dim cTitle As String = "Delete From YhCode Where YhName='"
        ' Only commands starting with the user-delete prefix, ignoring case, are checked; all
        ' others pass.
        If cCommand1.StartsWith(cTitle, StringComparison.CurrentCultureIgnoreCase) = False Then Return True

        Dim cCommand As String = "Select YhName From YhCode Where GroupId='Unlimited' OR GroupId='_0123456789'"
        
        Dim oDatumBus As claDatumBus2 = claDatumBusi.CreaDatumBus2(oWj8RowV)
        Dim odtb As DataTable = oDatumBus.GetXxkTable(cCommand, "YhCode")

        ' If the query returns nothing or no unrestricted user, every user deletion in that
        ' library is refused.
        If odtb Is Nothing OrElse odtb.Rows.Count <= 0 Then Return False

        '-- 不允许删除唯一的不受限用户
        If odtb.Rows.Count = 1 Then
            Dim cYhName_Delete As String
            Dim cYhName As String = odtb.Rows(0)("YhName").ToString.Trim
            ' "...YhName='abc'" and "...YhName='abc' AND UniqueKey='k'" give "abc'", then "abc", and
            ' the name is compared ignoring case. With several unrestricted users, any delete passes.
            cYhName_Delete = cCommand1.Substring(cTitle.Length)
            If cYhName_Delete.Contains("' AND ") Then cYhName_Delete = cYhName_Delete.Substring(0, cYhName_Delete.IndexOf("' AND ") + 1)
            ' A name part without a closing quote skips the comparison, and the deletion is
            ' allowed.
            If cYhName_Delete.Substring(cYhName_Delete.Length - 1) = "'" Then
                Dim cYhName_Delete_End As String = cYhName_Delete.Substring(0, cYhName_Delete.Length - 1)
                If cYhName.ToUpper = cYhName_Delete_End.ToUpper Then Return False
            End If
        End If
        Return True
    End Function

End Class
