''' <summary>
''' 动态库委托基类
''' </summary>
Public Class claDatumBus2
    Private _Mima As String = ""
    Property Mima() As String
        Get
            Return _Mima
        End Get
        Set(ByVal value As String)
            _Mima = value
        End Set
    End Property


    Private _cConnPara_jh As String = ""
    Property cConnPara_jh() As String
        Get
            Return _cConnPara_jh
        End Get
        Set(ByVal value As String)
            _cConnPara_jh = value
        End Set
    End Property

    Private _oDatumBusi As dllLihe_cj.DatumBusin.DatumBusin

    ''' <summary>
    ''' 委托动态库调用业务类
    ''' </summary>
    Property oDatumBusi() As dllLihe_cj.DatumBusin.DatumBusin
        Get
            Return _oDatumBusi
        End Get
        Set(ByVal value As dllLihe_cj.DatumBusin.DatumBusin)
            _oDatumBusi = value
        End Set
    End Property

    Public cBackConnPara_jh As String = ""

    ''' <summary>
    ''' An empty cBackConnPara_jh turns off mirroring. Every write method below checks it before
    ''' repeating a write on the backup database.
    ''' </summary>
    Public Sub New(ByVal cXxkMM As String, ByVal cConnPara_jh As String, ByVal cUrlFile As String, ByVal cBackConnPara_jh As String)
        Mima = cXxkMM
        Me.cConnPara_jh = cConnPara_jh
        Me.oDatumBusi = New dllLihe_cj.DatumBusin.DatumBusin(cUrlFile)
        Me.cBackConnPara_jh = cBackConnPara_jh
    End Sub

    ''' <summary>
    ''' 创建DataView
    ''' </summary>
    Public Function CreaTbView(ByVal oDtTable As DataTable, ByVal cSortField As String) As DataView
        If oDtTable Is Nothing Then
            Return Nothing
        ElseIf cSortField.Trim().Length = 0 Then
            Return oDtTable.DefaultView
        Else
            ' The filter is empty, so all current rows are kept. Only the sort order changes, and
            ' cSortField must be a valid DataView sort expression.
            Return New DataView(oDtTable, "", cSortField, DataViewRowState.CurrentRows)
        End If
    End Function


    ''' <summary>
    ''' 更改数据表的类函数要素
    ''' </summary>
    ''' <param name="cCommandStr">更改数据表的Sql语句</param>
    Public Function ChangeXxkTable(ByVal cCommandStr As String) As Integer
        Dim nRet As Integer
        nRet = oDatumBusi.DatumDealOper(Mima, cConnPara_jh, cCommandStr, dllLihe_cj.Enums.DatumOperDetail.UpDatePara)
        ' The write is repeated on the backup unless the primary call returned -1001. The backup's
        ' result is ignored, and the caller only sees the primary result.
        If cBackConnPara_jh <> "" AndAlso nRet <> -1001 Then
            oDatumBusi.DatumDealOper(Mima, cBackConnPara_jh, cCommandStr, dllLihe_cj.Enums.DatumOperDetail.UpDatePara)
        End If
        Return nRet
    End Function


    ''' <summary>
    '''  更改数据表的类函数要素
    ''' </summary>
    ''' <param name="cCommandStr">更改数据表的Sql语句参数化语句</param>
    ''' <param name="cPara">更改数据表的Sql语句的要素</param>
    ''' <returns>类执行的结果数字</returns>
    Public Function ChangeXxkPara(ByVal cCommandStr As String, ByVal cPara As String) As Integer
        Dim nRet As Integer
        nRet = oDatumBusi.DatumDealPara(Mima, cConnPara_jh, cCommandStr, cPara, 0)
        ' The backup write happens only when the primary returns a positive number. Zero or a
        ' negative value skips the mirror.
        If cBackConnPara_jh <> "" AndAlso nRet > 0 Then
            oDatumBusi.DatumDealPara(Mima, cBackConnPara_jh, cCommandStr, cPara, 0)
        End If
        Return nRet
    End Function


    ''' <summary>
    ''' 委托动态库执行一组数据库操作命令，如果全部成功，则执行成功；如果中间出有一条出错，则全部取消
    ''' </summary>
    ''' <param name="arrCommandStr">一组数据库操作命令</param>
    ''' <returns>错误提示信息，返回空串（""）表示全部成功；返回非空串表示失败，值表示错误提示信息</returns>
    Public Function DatumExec_Tran(ByVal arrCommandStr As String()) As String
        Dim cReturnStr As String
        cReturnStr = oDatumBusi.DatumOpera2(Mima, cConnPara_jh, arrCommandStr, dllLihe_cj.Enums.DatumOperDetail.ExecHaveCommit)
        ' An empty string means every command committed on the primary. Only then is the whole
        ' batch replayed on the backup, and any backup error is dropped.
        If cBackConnPara_jh <> "" AndAlso cReturnStr = "" Then
            oDatumBusi.DatumOpera2(Mima, cBackConnPara_jh, arrCommandStr, dllLihe_cj.Enums.DatumOperDetail.ExecHaveCommit)
        End If
        Return cReturnStr

    End Function
    Public Function z_DatumOpera3FromArr(ByVal arrCommand1() As String, ByVal arrCommand1a() As String) As String
        Return z_DatumOpera3FromArr(arrCommand1, arrCommand1a, dllLihe_cj.Enums.DatumOperDetail.ExecHaveCommit, 0)
    End Function
    Public Function z_DatumOpera3FromArr(ByVal arrCommand1() As String, ByVal arrCommand1a() As String, ByVal enDetail As dllLihe_cj.Enums.DatumOperDetail, ByVal nFlag As Integer) As String
        Dim cRet As String = ""
        cRet = oDatumBusi.DatumOpera3(Mima, cConnPara_jh, arrCommand1, arrCommand1a, enDetail)
        ' When nFlag is 1 and the batch fails, each command pair is retried on its own.
        ' arrCommand1a must have at least as many items as arrCommand1. Pairs that succeed stay
        ' committed and are repeated on the backup. cRet becomes the failing commands, one per line.
        If cRet <> "" AndAlso nFlag = 1 Then
            cRet = ""
            Dim arrPair1(0) As String
            Dim arrPair1a(0) As String
            Dim I As Integer
            For I = 0 To arrCommand1.Length - 1
                arrPair1(0) = arrCommand1(I)
                arrPair1a(0) = arrCommand1a(I)
                Dim cPairRet As String = oDatumBusi.DatumOpera3(Mima, cConnPara_jh, arrPair1, arrPair1a, enDetail)

                If cPairRet <> "" Then
                    cRet &= arrPair1(0) & ControlChars.NewLine
                ElseIf cBackConnPara_jh <> "" AndAlso enDetail = dllLihe_cj.Enums.DatumOperDetail.ExecHaveCommit Then
                    oDatumBusi.DatumOpera3(Mima, cBackConnPara_jh, arrPair1, arrPair1a, enDetail)
                End If
            Next
            ' Each pair that succeeded is already on the backup.
            Return cRet
        End If
        ' The backup replays the full arrays. It runs only when the batch succeeded and the mode is
        ' ExecHaveCommit.
        If cBackConnPara_jh <> "" AndAlso cRet = "" AndAlso enDetail = dllLihe_cj.Enums.DatumOperDetail.ExecHaveCommit Then
            oDatumBusi.DatumOpera3(Mima, cBackConnPara_jh, arrCommand1, arrCommand1a, enDetail)
        End If
        Return cRet
    End Function

    ''' <summary>
    ''' 检查Yhz_fwqx2表的不正确的数据
    ''' </summary>
    ''' <param name="oYhzFwqx_tb">表数据（形式转换后的）</param>
    Public Sub z_ChecYhzFwqx_bmc(ByVal oYhzFwqx_tb As DataTable)
        If oYhzFwqx_tb Is Nothing Then
            Exit Sub
        End If
        If oYhzFwqx_tb.Rows.Count <= 0 Then
            Exit Sub
        End If
        If oYhzFwqx_tb.Columns.Contains("Uniquekey") = False Then
            Exit Sub
        End If
        Dim nTotal As Integer = 0
        Dim arrDelConn(), cSelExpr As String
        Dim oRow, oRowChiD() As DataRow
        For Each oRow In oYhzFwqx_tb.Rows
            ' Quotes are doubled so the bmc value is valid inside a DataTable.Select filter
            ' literal.
            cSelExpr = "bmc='" & oRow("bmc").trim().Replace("'", "''") & "'"
            ' Select skips rows already marked Deleted. So in each group of duplicate bmc rows,
            ' the last row reached stays, because it finds only itself.
            oRowChiD = oYhzFwqx_tb.Select(cSelExpr)
            If oRowChiD Is Nothing OrElse oRowChiD.Length < 2 Then
                Continue For
            End If
            ' A row without Uniquekey cannot be deleted in the database, so it is kept. It still
            ' counts as a duplicate for the other rows.
            If oRow("Uniquekey") Is DBNull.Value Then
                Continue For
            End If
            ReDim Preserve arrDelConn(0 To nTotal)
            arrDelConn(nTotal) = oRow("Uniquekey").trim()
            nTotal += 1
            oRow.Delete()
        Next
        If nTotal <= 0 Then
            Exit Sub
        End If

        ' The deletions are committed in memory before the database delete runs. The table stays
        ' changed even if the transaction fails, because its result is not checked.
        oYhzFwqx_tb.AcceptChanges()
        Dim arrSqlComm(0 To nTotal - 1) As String
        Dim cSqlCommand As String = "Delete From YhzFwqx Where Uniquekey='"
        Dim I As Integer
        For I = 0 To nTotal - 1
            ' The key is quote-escaped because it is concatenated into the SQL literal.
            arrSqlComm(I) = cSqlCommand & arrDelConn(I).Replace("'", "''") & "'"
        Next
        DatumExec_Tran(arrSqlComm)
    End Sub
    ''' <summary>
    ''' 获取信息库的权限
    ''' </summary>
    Public Function GetXxkQx_n() As dllLihe_cj.Enums.XxkAccessQx
        ' The empty command is passed on purpose, since GetAccessQx_n needs no SQL. The numeric
        ' result is cast directly to XxkAccessQx.
        Return CType(CInt(oDatumBusi.DatumDealOper(Mima, cConnPara_jh, "", dllLihe_cj.Enums.DatumOperDetail.GetAccessQx_n)), dllLihe_cj.Enums.XxkAccessQx)
    End Function
    Public Function GetXxkTable(ByVal cCommandStr As String, ByVal cTbName As String) As DataTable
        Return oDatumBusi.DatumDealAcce(Mima, cConnPara_jh, cCommandStr, cTbName)
    End Function
    Public Function GetXxkView(ByVal cCommandStr As String, ByVal cTbName As String, ByVal cSortFD As String) As DataView
        Return CreaTbView(GetXxkTable(cCommandStr, cTbName), cSortFD)
    End Function

    Public Function GetExeScalar(ByVal cCommandStr As String) As Object
        Return oDatumBusi.DatumDealOper(Mima, cConnPara_jh, cCommandStr, dllLihe_cj.Enums.DatumOperDetail.GetExeScalar)
    End Function

End Class
