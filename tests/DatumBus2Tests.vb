' The data layer: claDatumBus2 over the stand-in DatumBusin on a SQLite information database.
Public Class DatumBus2Tests
    ''' <summary>
    ''' Each test gets a new folder with a fresh information database. zc_File is that database's
    ''' path, used for direct checks.
    ''' </summary>
    Private ReadOnly zc_Folder As String = NewFolder()
    Private ReadOnly zc_File As String = MakeXxk(zc_Folder)

    <Fact>
    Public Sub ReadsATableWithItsTypes()
        ' An empty query with a table name reads the whole table under that name.
        Dim oTable As DataTable = XxkBus(zc_Folder).GetXxkTable("", "YhCode")
        Assert.Equal("YhCode", oTable.TableName)
        Assert.Equal({"admin", "zhang"}, oTable.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("YhName"))).ToArray())
        Assert.Equal(GetType(Integer), oTable.Columns("Yhcan_i").DataType)
        ' Column types come through: Yhcan_i as Integer and sx_yh as Boolean.
        Assert.Equal(GetType(Boolean), XxkBus(zc_Folder).GetXxkTable("Select sx_yh From wj1b", "wj1b").Columns(0).DataType)
    End Sub

    <Fact>
    Public Sub BindsTheQuestionMarkToItsParameter()
        ' The value holds quotes, a question mark and a line break. Because it is bound to the ?
        ' parameter it is stored unchanged, and the call reports 1 affected row.
        Dim cNote As String = "it's ? 'x'" & vbCrLf & "二"
        Assert.Equal(1, XxkBus(zc_Folder).ChangeXxkPara("Update YhCode Set MmNote= ? Where YhName='admin'", cNote))
        Assert.Equal(cNote, Scalar(zc_File, "Select MmNote From YhCode Where YhName='admin'"))
    End Sub

    <Fact>
    Public Sub ATransactionWithAFailingStatementKeepsNothing()
        ' The second statement fails, so the first update is rolled back too, and the returned
        ' error text is not empty.
        Dim cErr As String = XxkBus(zc_Folder).DatumExec_Tran({"Update YhCode Set MmNote='x'", "Insert Into NoSuchTable Values (1)"})
        Assert.NotEqual("", cErr)
        Assert.Equal(0L, Scalar(zc_File, "Select Count(*) From YhCode Where MmNote='x'"))
    End Sub

    <Fact>
    Public Sub AccessIsFullForAnAdministratorOnly()
        ' The default sign-in gets full access and zhang gets Write. A wrong password, or a folder
        ' with no database, gives ErrAccess.
        Assert.Equal(Enums.XxkAccessQx.QwXxkAccess, XxkBus(zc_Folder).GetXxkQx_n())
        Assert.Equal(Enums.XxkAccessQx.Write, XxkBus(zc_Folder, "zhang", "pw2").GetXxkQx_n())
        Assert.Equal(Enums.XxkAccessQx.ErrAccess, XxkBus(zc_Folder, "admin", "wrong").GetXxkQx_n())
        Assert.Equal(Enums.XxkAccessQx.ErrAccess, XxkBus(NewFolder()).GetXxkQx_n())
    End Sub
End Class
