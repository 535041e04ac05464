''' <summary>
''' Keeps shared display settings, and a password stored encrypted at /BootNode/PassWord in
''' Pubuni2.xml inside the given folder. PutPassWord encrypts and writes it; GetPassWord reads and
''' decrypts it. Both build the cipher object from the same key string, so the two calls round-trip.
''' </summary>
Public Class claPubuni2
    Public Shared PassWord As String = ""                 '帐套文件的密码口令
    Public Shared nFlExpand As Integer = 0              '文件分类是否在初始时候全部展开
    Public Shared cMc_Xxk As String = "信息库"            '默认自定义的[系列名称]-----该类型文件一览表窗体改名时候用
    Public Shared cMc_Xm As String = "项目"               '默认自定义的[项目名称]-----该类型文件一览表窗体改名时候用
    Public Shared cMc_Fl As String = "文件分类"           '默认自定义的[文件分类]-----该类型文件一览表窗体改名时候用
    ''' <summary>
    ''' 帐套文件的密码口令
    ''' </summary>
    Public Shared Function PutPassWord(ByVal cPassWord As String, ByVal cSjjlj As String) As Boolean
        Dim cPubuni_LJ As String = cSjjlj + "\Pubuni2.xml"
        Dim oXmlOper As dllCommon_cj.claXmlOper
        Dim oDeccpt As dllCommon_cj.claDESCrypt
        Dim cEncrPwd As String = ""

        ' When the XML file is absent nothing is written, yet the function still returns True.
        If IO.File.Exists(cPubuni_LJ) Then
            oXmlOper = New dllCommon_cj.claXmlOper(cPubuni_LJ)
            ' An empty password is stored as an empty value, which GetPassWord returns without
            ' decrypting.
            If cPassWord.Length > 0 Then
                oDeccpt = New dllCommon_cj.claDESCrypt("YOUR_DES_KEY")
                cEncrPwd = oDeccpt.EncryptData(cPassWord)
            End If
            oXmlOper.ChangeNodeVal("/BootNode/PassWord", cEncrPwd, True)
        End If

        Return True
    End Function
    Public Shared Function GetPassWord(ByVal cSjjLj As String) As String
        Dim cPubuni_LJ As String
        Dim oXmlOper As dllCommon_cj.claXmlOper
        Dim oDeccpt As dllCommon_cj.claDESCrypt
        Dim cEncrPwd As String = ""

        cPubuni_LJ = cSjjLj + "\Pubuni2.xml"
        If IO.File.Exists(cPubuni_LJ) Then
            oXmlOper = New dllCommon_cj.claXmlOper(cPubuni_LJ)
            cEncrPwd = oXmlOper.GetNodeVal("/BootNode/PassWord")
            ' A missing file, a missing node or an empty value yields "" instead of a decrypt
            ' call.
            If cEncrPwd IsNot Nothing AndAlso cEncrPwd.Length > 0 Then
                oDeccpt = New dllCommon_cj.claDESCrypt("YOUR_DES_KEY")
                cEncrPwd = oDeccpt.DecryptData(cEncrPwd)
            End If
        End If

        GetPassWord = cEncrPwd
    End Function
End Class
