Option Strict On
Option Explicit On

Imports dllLihe_cj
Imports dllLihe_cj.Enums


''' <summary>
''' 信息库业务类
''' </summary>
''' <remarks></remarks>
Public Class DatumBusinNew
    Inherits DatumBusin.DatumBusin
    ''' <summary>
    ''' 密码
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Mima As String = ""

    ''' <summary>
    ''' 访问信息库时所需的连接字符串参数之三：用户li密码
    ''' </summary>
    Public Property cConnPara_jh As String = ""


    ''' <summary>
    ''' MyBase.New runs before these assignments and the property initializers, so the base
    ''' constructor sees both values unset.
    ''' </summary>
    Public Sub New(ByVal cXxkMM As String, ByVal cConnPara_jh As String, ByVal cUrlFile As String)
        MyBase.New(cUrlFile)
        Me.Mima = cXxkMM
        Me.cConnPara_jh = cConnPara_jh
    End Sub
End Class
