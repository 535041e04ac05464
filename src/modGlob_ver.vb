' Compile-time constants identifying the release, whether it is the free edition, and which
' internal variant is built.
Option Strict On
Option Explicit On
Imports dllLihe_cj
Public Class modGlob_ver

    ' 当前发布版的版本确定
    Public Const conReleaseVersion As String = "4.0.7.4"
    Public Const conReleaseDate As Date = #9/22/2013#

    Public Const conIsFree As Boolean = False  ' 2012-09-15 ,10-25
    Public Const conInsideVersion As Enums.InsideVersion = Enums.InsideVersion.tianzhao
End Class
