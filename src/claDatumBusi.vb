Public Class claDatumBusi

    ''' <summary>
    ''' 拆分信息库路径
    ''' </summary>
    ''' <param name="cXxklj">信息库路径</param>
    Private Shared Function SplitXxkLj(ByVal cXxklj As String) As struXxkLj
        Dim cXxkLjs As String
        ' Lines that do not start with a web path are treated as local: the whole trimmed text
        ' becomes cXxkPath and both address fields stay empty. XxkConnPara_jh reads an empty
        ' cUrlFPath as meaning a local database.
        Dim strXxkLj As struXxkLj = Nothing
        cXxkLjs = cXxklj.Trim()
        Const cFgf As String = ":"
        strXxkLj.cXxkPath = cXxkLjs
        strXxkLj.cUrlFPath = ""
        strXxkLj.cUrl = ""
        If dllLihe_cj.modLiheJudge.IsWebPath(cXxkLjs) = False Then
            Return strXxkLj
        End If
        Dim cTempPath As String
        cTempPath = dllCommon_cj.namStrings.GetLastFgfLeft(cXxkLjs, cFgf).Trim()
        ' If the part taken by GetLastFgfLeft is longer than 7 characters and has a "/" after the
        ' scheme, it is the service address and the rest is the database path. Otherwise the last
        ' ":" is the scheme's or the port's, and the whole string is the service base with no
        ' database path. Because the length is over 7, Substring(Length - 5) cannot fail.
        If cTempPath.Length > 7 AndAlso cTempPath.IndexOf("/", 8) >= 0 Then
            ' An address that already ends in ".asmx" (in any letter case) is used as the service
            ' file as it is, and cUrl is taken from it at the "/" separator. Any other address
            ' gets "/WebDatumDeal.asmx" appended and becomes cUrl itself.
            If cTempPath.Substring(cTempPath.Length - 5).ToLower() = ".asmx" Then
                strXxkLj.cUrlFPath = cTempPath
                strXxkLj.cUrl = dllCommon_cj.namStrings.GetLastFgfLeft(strXxkLj.cUrlFPath, "/").Trim()
            Else
                strXxkLj.cUrlFPath = cTempPath & "/WebDatumDeal.asmx"
                strXxkLj.cUrl = cTempPath
            End If
            strXxkLj.cXxkPath = dllCommon_cj.namStrings.GetLastFgfRight(cXxkLjs, cFgf).Trim()
        Else
            ' The trailing "/" is dropped so that appending "/WebDatumDeal.asmx" gives no double
            ' slash. The empty cXxkPath tells the DataRowView overload to ask the server for the
            ' path.
            If cXxkLjs.Substring(cXxkLjs.Length - 1) = "/" Then
                cXxkLjs = cXxkLjs.Substring(0, cXxkLjs.Length - 1)
            End If
            strXxkLj.cUrlFPath = cXxkLjs & "/WebDatumDeal.asmx"
            strXxkLj.cUrl = cXxkLjs
            strXxkLj.cXxkPath = ""
        End If

        Return strXxkLj
    End Function

    ''' <summary>
    ''' 拆分wj8行的信息库路径
    ''' </summary>
    Private Shared Function SplitXxkLj(ByVal oWj8RowV As DataRowView) As struXxkLj
        Dim cXxklj As String
        Dim recResult As struXxkLj
        cXxklj = oWj8RowV("xxklj").Trim()
        recResult = SplitXxkLj(cXxklj)
        ' A web address with no database path gets the server's application path. It is fetched
        ' once through z_XxkRelaPath and cached in the row's Tmp_cXxkRelaPath column. An empty
        ' answer is cached as "" rather than DBNull, so it is not requested again. The row must
        ' have that column, which GetJlView adds only to wj8.
        If recResult.cUrlFPath <> "" AndAlso recResult.cXxkPath = "" Then
            If oWj8RowV("Tmp_cXxkRelaPath") Is DBNull.Value Then
                oWj8RowV("Tmp_cXxkRelaPath") = z_XxkRelaPath(recResult)
            End If
            recResult.cXxkPath = oWj8RowV("Tmp_cXxkRelaPath").Trim()
        End If
        Return recResult
    End Function
    ''' <summary>
    ''' 获取信息库路径的应用路径
    ''' </summary>
    ''' <param name="cXxkljInit">信息库类路径的初始路径</param>
    ''' <returns>信息库路径的应用路径</returns>
    Private Shared Function GetXxkljAppl(ByVal cXxkljInit As String) As String
        ' The "<Sjjlj>" prefix is replaced by shaDataConllPath with no separator added. With
        ' shaDataConllPath "C:\P", "<Sjjlj>\A" becomes "C:\P\A". Text without the prefix is
        ' returned unchanged.
        If cXxkljInit.StartsWith("<Sjjlj>") Then
            Return dllLihe_cj.modGlobal.shaDataConllPath & cXxkljInit.Substring("<Sjjlj>".Length)
        Else
            Return cXxkljInit
        End If
    End Function

    Public Shared Function GetXxkljInit(ByVal cXxkljAppl As String) As String
        ' This is the reverse of GetXxkljAppl. The prefix is matched ignoring case under the
        ' current culture, and only the remainder after shaDataConllPath is kept behind "<Sjjlj>".
        If cXxkljAppl.StartsWith(dllLihe_cj.modGlobal.shaDataConllPath, StringComparison.CurrentCultureIgnoreCase) Then
            Return "<Sjjlj>" & cXxkljAppl.Substring(dllLihe_cj.modGlobal.shaDataConllPath.Length)
        Else
            Return cXxkljAppl
        End If
    End Function

    ''' <summary>
    ''' 本地数据库的链接参数
    ''' </summary>
    ''' <param name="cSjkFile">本地数据库文件路径</param>
    ''' <returns>链接参数</returns>
    Public Shared Function LocaConnPara_jh(ByVal cSjkFile As String) As String
        ' For a local database the connection parameter is just the file path, unchanged.
        Return cSjkFile
    End Function

    ''' <summary>
    ''' 信息库的链接参数
    ''' </summary>
    Private Shared Function XxkConnPara_jh(ByVal oWj8RowV As DataRowView) As String
        Dim strXxkLj As struXxkLj
        Dim cConnPara_jh As String
        strXxkLj = SplitXxkLj(oWj8RowV)
        ' Local databases pick their file by DaType_n: SqlServer uses Zalvofen_wj.mdf and any
        ' other type uses Zalvofen_wj.sdf, both inside the cXxkPath folder. Web databases pass the
        ' database path itself to the service.
        If strXxkLj.cUrlFPath = "" Then
            If oWj8RowV("DaType_n") = dllLihe_cj.Enums.SjkTYpe.SqlServer Then
                cConnPara_jh = strXxkLj.cXxkPath & "\Zalvofen_wj.mdf"
            Else
                cConnPara_jh = strXxkLj.cXxkPath & "\Zalvofen_wj.sdf"
            End If
        Else
            cConnPara_jh = strXxkLj.cXxkPath
        End If
        Return cConnPara_jh
    End Function


    Private Shared Function SjjConnPara_jh(ByVal cSjjlj As String) As String
        ' The JL.sdf file inside the given folder holds the default tables read by GetJlTable.
        Return LocaConnPara_jh(cSjjlj & "\JL.sdf")
    End Function
    Private Shared Function z_GetXxkMM(ByVal cYhname As String, ByVal cAccessMm As String, ByVal nDaType_n As Integer) As String
        ' The credential string joins three parts with "~,~". For example "u", "p" and 2 give
        ' "u~,~p~,~2". claDatumBus2 passes it to every DatumBusin call.
        Return cYhname & "~,~" & cAccessMm & "~,~" & nDaType_n.ToString()
    End Function
    Private Shared Function z_GetXxkMM(ByVal oWj8RowV As DataRowView) As String
        Dim cYhname, cAccessMm As String
        Dim nDaType_n As Integer
        ' ToString turns DBNull into "" for the two text columns. DaType_n is converted
        ' implicitly, so it must hold a number.
        cYhname = oWj8RowV("Yhname").ToString().Trim()
        cAccessMm = oWj8RowV("AccessMm").ToString().Trim()
        nDaType_n = oWj8RowV("DaType_n")
        Return z_GetXxkMM(cYhname, cAccessMm, nDaType_n)
    End Function

    ''' <summary>
    ''' 创建DataView
    ''' </summary>
    ''' <param name="oDtTable">DataTable</param>
    ''' <param name="cSortField">排序字段</param>
    ''' <returns>数据视图</returns>
    Public Shared Function CreaTbView(ByVal oDtTable As DataTable, ByVal cSortField As String) As DataView
        If oDtTable Is Nothing Then
            Return Nothing
        ElseIf cSortField.Trim().Length = 0 Then
            Return oDtTable.DefaultView
        Else
            Return New DataView(oDtTable, "", cSortField, DataViewRowState.CurrentRows)
        End If
    End Function


    ''' <summary>
    ''' 返回缺省信息库表数据表
    ''' </summary>
    ''' <param name="cTbName">表名称</param>
    Public Shared Function GetJlTable(ByVal cTbName As String, ByVal cSqlCommand As String) As DataTable
        Dim cConnPara_jh As String
        ' Every call reads from JL.sdf under shaDataConllPath, whatever cTbName is. cTbName only
        ' names the returned table.
        cConnPara_jh = SjjConnPara_jh(dllLihe_cj.modGlobal.shaDataConllPath)
        Return dllLihe_cj.DatumDea_s.GetTable(cConnPara_jh, cSqlCommand, cTbName)
    End Function

    ''' <summary>
    ''' 返回缺省信息库表数据视图
    ''' </summary>
    ''' <param name="TbName">表名称</param>
    ''' <param name="cSqlCommand">Sql语句</param>
    Public Shared Function GetJlView(ByVal TbName As String, ByVal cSqlCommand As String) As DataView
        Dim cSortFields As String
        Dim oView As DataView = Nothing
        Dim oDtTable As DataTable
        oDtTable = GetJlTable(TbName, cSqlCommand)
        If oDtTable Is Nothing Then
            Return oView
        End If
        cSortFields = ""

        ' Table names are compared ignoring case. wj8 is sorted by xxksx and gets three empty
        ' columns for in-memory state. Tmp_cXxkRelaPath is filled on demand by SplitXxkLj.
        ' ReportSet is sorted by ybbh, and any other table is left unsorted.
        If TbName.ToUpper() = "wj8".ToUpper() Then
            cSortFields = "xxksx"

            '添加内存连接数
            Dim oCol As DataColumn
            oCol = New DataColumn("Tmp_nConn", GetType(Integer))
            oDtTable.Columns.Add(oCol)
            oCol = New DataColumn("Tmp_cXxkRelaPath", GetType(String))
            oDtTable.Columns.Add(oCol)
            oCol = New DataColumn("Tmp_IsFull", GetType(Boolean))
            oDtTable.Columns.Add(oCol)
        ElseIf TbName.ToUpper() = "ReportSet".ToUpper() Then
            cSortFields = "ybbh"
        Else
            cSortFields = ""
        End If
        oView = CreaTbView(oDtTable, cSortFields)

        If TbName.ToUpper() = "wj8".ToUpper() Then
            Dim cXxkljInit As Object
            Dim cXxkljAppl As Object
            ' Each row's xxklj and bfklj have "<Sjjlj>" expanded to the real folder. A column is
            ' written back only when the text actually changed.
            For Each oRowv As DataRowView In oView
                cXxkljInit = oRowv("xxklj").ToString().Trim()
                cXxkljAppl = GetXxkljAppl(cXxkljInit)
                If cXxkljInit <> cXxkljAppl Then
                    oRowv("xxklj") = cXxkljAppl
                End If

                cXxkljInit = oRowv("bfklj").ToString().Trim()
                cXxkljAppl = GetXxkljAppl(cXxkljInit)
                If cXxkljInit <> cXxkljAppl Then
                    oRowv("bfklj") = cXxkljAppl
                End If
            Next
        End If
        Return oView
    End Function


    ''' <summary>
    ''' 创建信息库（表）名相对路径
    ''' </summary>
    Private Shared Function z_XxkRelaPath(ByVal stXxkLj As struXxkLj) As String
        Dim oDatumBusi As dllLihe_cj.DatumBusin.DatumBusin
        ' A separate DatumBusin is built just for this request, aimed at the service's asmx file.
        ' A Nothing answer becomes "" so callers can always Trim it.
        oDatumBusi = New dllLihe_cj.DatumBusin.DatumBusin(stXxkLj.cUrlFPath)
        Dim cRelaPath As String
        cRelaPath = oDatumBusi.ServerPara(dllLihe_cj.Enums.ServerPara.GetAppPath, "")
        If cRelaPath Is Nothing Then
            cRelaPath = ""
        End If
        Return cRelaPath
    End Function

    Public Shared Function CreaDatumBus2(ByVal oWj8RowV As DataRowView) As claDatumBus2
        ' SplitXxkLj runs twice, once inside XxkConnPara_jh and once here. The second run reuses
        ' the cached Tmp_cXxkRelaPath, so the server is asked at most once per row. For local rows
        ' cUrlFPath is "", and DatumBusin is built with that.
        Dim cConnPara_jh, cXxkMM, cBackConnPara_jh As String
        Dim strXxkLj As struXxkLj
        cXxkMM = z_GetXxkMM(oWj8RowV)
        cConnPara_jh = XxkConnPara_jh(oWj8RowV)
        strXxkLj = SplitXxkLj(oWj8RowV)
        cBackConnPara_jh = z_GetBackConnPara(oWj8RowV)
        Return New claDatumBus2(cXxkMM, cConnPara_jh, strXxkLj.cUrlFPath, cBackConnPara_jh)
    End Function
    Private Shared Function z_GetBackConnPara(ByVal oWj8RowV As DataRowView) As String
        ' A backup exists only when zdbf is true, DaType_n is SqlCe and xxklj is not a web path.
        ' It is then the Zalvofen_wj.sdf file inside the bfklj folder. OrElse stops at the first
        ' condition that holds.
        If Not oWj8RowV("zdbf") OrElse _
            oWj8RowV("DaType_n") <> dllLihe_cj.Enums.SjkTYpe.SqlCe OrElse _
            dllLihe_cj.modLiheJudge.IsWebPath(oWj8RowV("xxklj")) Then
            Return ""
        Else
            Return oWj8RowV("bfklj").ToString().Trim() & "\Zalvofen_wj.sdf"
        End If
    End Function
    Private Structure struXxkLj
        ''' <summary>
        ''' cXxkPath is the local folder or the server-side path. cUrlFPath is the full asmx
        ''' address, empty for local databases. cUrl is the service base address.
        ''' </summary>
        Dim cXxkPath As String
        Dim cUrlFPath As String
        Dim cUrl As String
    End Structure

    Public Shared Function CreaXxkMm(ByVal cYhName As String, ByVal cAccessMm As String, ByVal nDaType_n As Integer) As String
        ' This exposes the same "~,~" credential format to other callers.
        Return z_GetXxkMM(cYhName, cAccessMm, nDaType_n)
    End Function

End Class
