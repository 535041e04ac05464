' Stand-in for the maker's library dllLihe_cj: the data access for an information database. With
' no address it opens the database file itself; with an address it sends each call over HTTP to
' the data service there (stubs/DatumService stands in for that service).
Imports System.Xml.Linq
Imports Microsoft.Data.Sqlite

Namespace DatumBusin
    Public Class DatumBusin
        Private zc_UrlFile As String

        Public Sub New(ByVal cUrlFile As String)
            zc_UrlFile = If(cUrlFile, "").Trim()
        End Sub

        ''' <summary>UpDatePara: the rows changed, -1001 on failure; GetExeScalar: the first cell,
        ''' Nothing when none or on failure; GetAccessQx_n: the user's XxkAccessQx, ErrAccess on
        ''' failure.</summary>
        Public Function DatumDealOper(ByVal Mima As String, ByVal cConnPara As String, ByVal cSql As String, ByVal enDetail As Enums.DatumOperDetail) As Object
            Dim oFail As Object = Nothing
            If enDetail = Enums.DatumOperDetail.UpDatePara Then oFail = -1001
            If enDetail = Enums.DatumOperDetail.GetAccessQx_n Then oFail = CInt(Enums.XxkAccessQx.ErrAccess)
            If zc_UrlFile <> "" Then Return z_WebCall(oFail, "DatumDealOper", Mima, cConnPara, cSql, CInt(enDetail))
            Try
                If enDetail = Enums.DatumOperDetail.GetAccessQx_n Then
                    Using oConn As SqliteConnection = z_Open(cConnPara)
                        Return CInt(DatumDea_.z_GroupIdToXxkQx(z_UserGroup(oConn, Mima)))
                    End Using
                End If
                Using oConn As SqliteConnection = z_OpenUser(Mima, cConnPara), oCmd As SqliteCommand = z_Command(oConn, cSql, Nothing)
                    If enDetail = Enums.DatumOperDetail.GetExeScalar Then Return oCmd.ExecuteScalar()
                    Return oCmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Return oFail
            End Try
        End Function

        ''' <summary>cSql with its "?" bound to cPara: the rows changed, -1 on failure.</summary>
        Public Function DatumDealPara(ByVal Mima As String, ByVal cConnPara As String, ByVal cSql As String, ByVal cPara As String, ByVal nFlag As Integer) As Integer
            If zc_UrlFile <> "" Then Return z_WebCall(-1, "DatumDealPara", Mima, cConnPara, cSql, cPara, nFlag)
            Try
                Using oConn As SqliteConnection = z_OpenUser(Mima, cConnPara), oCmd As SqliteCommand = z_Command(oConn, cSql, cPara)
                    Return oCmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Return -1
            End Try
        End Function

        ''' <summary>All statements in one transaction: "" when all committed, else the error.</summary>
        Public Function DatumOpera2(ByVal Mima As String, ByVal cConnPara As String, ByVal aSql() As String, ByVal enDetail As Enums.DatumOperDetail) As String
            If zc_UrlFile <> "" Then Return z_WebCall("连接数据服务失败", "DatumOpera2", Mima, cConnPara, aSql, CInt(enDetail))
            Return DatumOpera3(Mima, cConnPara, aSql, Nothing, enDetail)
        End Function

        ''' <summary>As DatumOpera2; aPara(i) binds the "?" of aSql(i) unless it is "--NO--NO", and an
        ''' empty aSql(i) is skipped.</summary>
        Public Function DatumOpera3(ByVal Mima As String, ByVal cConnPara As String, ByVal aSql() As String, ByVal aPara() As String, ByVal enDetail As Enums.DatumOperDetail) As String
            If zc_UrlFile <> "" Then Return z_WebCall("连接数据服务失败", "DatumOpera3", Mima, cConnPara, aSql, aPara, CInt(enDetail))
            Try
                Using oConn As SqliteConnection = z_OpenUser(Mima, cConnPara), oTran As SqliteTransaction = oConn.BeginTransaction()
                    For i As Integer = 0 To aSql.Length - 1
                        If aSql(i) = "" Then Continue For
                        Dim cPara As String = Nothing
                        If aPara IsNot Nothing AndAlso aPara(i) <> "--NO--NO" Then cPara = aPara(i)
                        Using oCmd As SqliteCommand = z_Command(oConn, aSql(i), cPara)
                            oCmd.Transaction = oTran
                            oCmd.ExecuteNonQuery()
                        End Using
                    Next
                    oTran.Commit()
                End Using
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        ''' <summary>A table named cTbName; cSql "" reads the whole table; Nothing on failure.</summary>
        Public Function DatumDealAcce(ByVal Mima As String, ByVal cConnPara As String, ByVal cSql As String, ByVal cTbName As String) As DataTable
            If zc_UrlFile <> "" Then Return z_WebCall(Nothing, "DatumDealAcce", Mima, cConnPara, cSql, cTbName)
            Try
                Using oConn As SqliteConnection = z_OpenUser(Mima, cConnPara)
                    Return z_Fill(oConn, cSql, cTbName)
                End Using
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>GetAppPath: the folder of the program that runs the data access (the data
        ''' service's data folder).</summary>
        Public Function ServerPara(ByVal enPara As Enums.ServerPara, ByVal cPara As String) As String
            If zc_UrlFile <> "" Then Return z_WebCall(Nothing, "ServerPara", CInt(enPara), cPara)
            Return modGlobal.shaDefaultPath
        End Function

        ''' <summary>Opens the database and checks that the user and password in Mima match a user
        ''' who is not forbidden.</summary>
        Private Function z_OpenUser(ByVal Mima As String, ByVal cConnPara As String) As SqliteConnection
            Dim oConn As SqliteConnection = z_Open(cConnPara)
            Try
                z_UserGroup(oConn, Mima)
            Catch
                oConn.Dispose()
                Throw
            End Try
            Return oConn
        End Function

        Private Function z_UserGroup(ByVal oConn As SqliteConnection, ByVal Mima As String) As String
            Dim cYhmc As String = "", cPw As String = ""
            DatumDea_.z_SplitXxkMm(Mima, cYhmc, cPw)
            Using oCmd As SqliteCommand = z_Command(oConn, "Select GroupId From YhCode Where YhName=@n AND AccessMm=@m AND IsForbid_i=0", Nothing)
                oCmd.Parameters.AddWithValue("@n", cYhmc)
                oCmd.Parameters.AddWithValue("@m", cPw)
                Dim oGroupId As Object = oCmd.ExecuteScalar()
                If oGroupId Is Nothing Then Throw New UnauthorizedAccessException("用户名或密码有误！")
                Return oGroupId.ToString().Trim()
            End Using
        End Function

#Region "Web"
        Private Function z_WebCall(ByVal oFail As Object, ByVal cMethod As String, ByVal ParamArray aArgs() As Object) As Object
            Try
                Dim oCall As New XElement("Call", New XAttribute("m", cMethod), aArgs.Select(Function(o) z_ToXml("p", o)))
                Using oWeb As New Net.WebClient With {.Encoding = Text.Encoding.UTF8}
                    Return z_FromXml(XElement.Parse(oWeb.UploadString(zc_UrlFile, z_XmlText(oCall)), LoadOptions.PreserveWhitespace))
                End Using
            Catch ex As Exception
                Return oFail
            End Try
        End Function

        ''' <summary>The data service's side: runs one call sent by z_WebCall with a local DatumBusin.
        ''' A database path that is a folder means the information database file in it.</summary>
        Public Shared Function WebDeal(ByVal cRequest As String) As String
            Dim oCall As XElement = XElement.Parse(cRequest, LoadOptions.PreserveWhitespace)
            Dim aArgs() As Object = oCall.Elements("p").Select(AddressOf z_FromXml).ToArray()
            If oCall.@m <> "ServerPara" AndAlso IO.Directory.Exists(CStr(aArgs(1))) Then
                aArgs(1) = IO.Path.Combine(CStr(aArgs(1)), "Zalvofen_wj.sdf")
            End If
            Dim oRet As Object = CallByName(New DatumBusin(""), oCall.@m, CallType.Method, aArgs)
            Return z_XmlText(z_ToXml("r", oRet))
        End Function

        ''' <summary>A value as an element whose t names its type: Nothing, DBNull, String(),
        ''' DataTable or a simple value.</summary>
        Private Shared Function z_ToXml(ByVal cName As String, ByVal oVal As Object) As XElement
            Dim oElem As New XElement(cName)
            If oVal Is Nothing Then
                Return oElem
            ElseIf TypeOf oVal Is String() Then
                oElem.SetAttributeValue("t", "String[]")
                oElem.Add(CType(oVal, String()).Select(Function(c) z_ToXml("i", c)))
            ElseIf TypeOf oVal Is DataTable Then
                oElem.SetAttributeValue("t", "DataTable")
                Using oText As New IO.StringWriter, oWriter As Xml.XmlWriter = Xml.XmlWriter.Create(oText, z_XmlSettings())
                    CType(oVal, DataTable).WriteXml(oWriter, XmlWriteMode.WriteSchema)
                    oWriter.Flush()
                    oElem.Value = oText.ToString()
                End Using
            Else
                oElem.SetAttributeValue("t", oVal.GetType().FullName)
                oElem.Value = Convert.ToString(oVal, Globalization.CultureInfo.InvariantCulture)
            End If
            Return oElem
        End Function

        Private Shared Function z_FromXml(ByVal oElem As XElement) As Object
            Select Case oElem.@t
                Case Nothing
                    Return Nothing
                Case "String[]"
                    Return oElem.Elements("i").Select(Function(o) CStr(z_FromXml(o))).ToArray()
                Case "DataTable"
                    Dim oTable As New DataTable
                    Using oReader As New IO.StringReader(oElem.Value)
                        oTable.ReadXml(oReader)
                    End Using
                    ' Rows read come back Unchanged, as a local read gives them (Mono leaves them Added).
                    oTable.AcceptChanges()
                    Return oTable
                Case "System.DBNull"
                    Return DBNull.Value
                Case Else
                    Return Convert.ChangeType(oElem.Value, Type.GetType(oElem.@t), Globalization.CultureInfo.InvariantCulture)
            End Select
        End Function

        ''' <summary>Line breaks are written as entities, so that they come back unchanged.</summary>
        Private Shared Function z_XmlSettings() As Xml.XmlWriterSettings
            Return New Xml.XmlWriterSettings With {.NewLineHandling = Xml.NewLineHandling.Entitize, .OmitXmlDeclaration = True}
        End Function

        Private Shared Function z_XmlText(ByVal oElem As XElement) As String
            Using oText As New IO.StringWriter, oWriter As Xml.XmlWriter = Xml.XmlWriter.Create(oText, z_XmlSettings())
                oElem.WriteTo(oWriter)
                oWriter.Flush()
                Return oText.ToString()
            End Using
        End Function
#End Region
    End Class
End Namespace
