' Shared helpers resolving folders under the install path; Model_Path appends the enum member's
' name, so SjkTYpe.sql2km yields the install path plus \model_sql2km.
Option Strict On
Option Explicit On

Imports dllLihe_cj
Public Class modGloba2
    Public Const conSjjlj As String = "<Sjjlj>"

    Public Shared shaWJ8_v As DataView


    ''' <summary>
    ''' 获取模型库所在的文件夹
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Model_Path(ByVal enSjkType As Enums.SjkTYpe) As String
        Return shaDefaultPath & "\model_" & System.Enum.GetName(GetType(Enums.SjkTYpe), enSjkType)
    End Function

    Public Shared Function InstallPath() As String
        Return shaDefaultPath
    End Function

End Class
