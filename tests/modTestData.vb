' Test data: information databases and data sets made with SQL, as the main program would make them.
Imports Microsoft.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' These helpers write globals in modGlobal (the current data set path and connection), which is
''' why the assembly turns test parallelization off.
''' </summary>
Friend Module modTestData
    ''' <summary>A new empty folder.</summary>
    Friend Function NewFolder() As String
        ' The GUID in "N" format (32 hex digits, no dashes) gives each call its own folder.
        ' CreateDirectory also makes the parent folders.
        Dim cFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "VelnoNiaTests", Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(cFolder)
        Return cFolder
    End Function

    ''' <summary>
    ''' All statements run in order on one connection with no transaction. A failing statement
    ''' throws and stops the rest, but the earlier ones stay written. SQLite creates the file if it
    ''' is absent.
    ''' </summary>
    Friend Sub RunSql(ByVal cFile As String, ByVal ParamArray aSql() As String)
        Using oConn As New SqliteConnection("Data Source=" & cFile)
            oConn.Open()
            For Each cSql As String In aSql
                Using oCmd As SqliteCommand = oConn.CreateCommand()
                    oCmd.CommandText = cSql
                    oCmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Gives the first column of the first row, or Nothing when the query returns no rows.
    ''' </summary>
    Friend Function Scalar(ByVal cFile As String, ByVal cSql As String) As Object
        Using oConn As New SqliteConnection("Data Source=" & cFile), oCmd As SqliteCommand = oConn.CreateCommand()
            oConn.Open()
            oCmd.CommandText = cSql
            Return oCmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>An information database in cFolder: the administrator admin/pw1, the user zhang/pw2
    ''' in group G1, projects 001, 101 and 102, fields and categories of 101.</summary>
    Friend Function MakeXxk(ByVal cFolder As String) As String
        ' The database is a SQLite file even though its extension is .sdf.
        Dim cFile As String = IO.Path.Combine(cFolder, "Zalvofen_wj.sdf")
        ' admin is in group Unlimited and zhang in G1. YhzFwqx is created empty, so no group has
        ' rows in it.
        RunSql(cFile,
            "Create Table YhzCode (GroupId nvarchar(50), GroupName nvarchar(50), GroupNote ntext Default '')",
            "Create Table YhCode (YhName nvarchar(50), AccessMm nvarchar(50), GroupId nvarchar(50), UniqueKey nvarchar(50), MmNote ntext Default '', Yhcan_i int, IsForbid_i int)",
            "Create Table YhzFwqx (bmc nvarchar(10), GroupId nvarchar(50), UniqueKey nvarchar(50), XmQx_i int, WjdjAllow_i int, Yhfw_i int, Yhfw_m ntext, Zdfw_i int, Zdfw_m ntext, Fjgl_i int, Flfw_i int, Flfw_m ntext, Wjnr_i int)",
            "Create Table wj5 (bmc nvarchar(10), bxm nvarchar(50), xmsx int, bylms int, bzx int)",
            "Create Table wj1b (bmc nvarchar(10), sx_yh bit, sx_mc nvarchar(50), sx_zd nvarchar(50), sx_sx int)",
            "Create Table wj2 (bmc nvarchar(10), wjfl nvarchar(20), flsm nvarchar(50), flsx int)",
            "Insert Into YhzCode Values ('Unlimited', '管理员组', ''), ('G1', '编辑组', '编辑')",
            "Insert Into YhCode Values ('admin', 'pw1', 'Unlimited', '_K1', '', 1, 0), ('zhang', 'pw2', 'G1', '_K2', '', 1, 0)",
            "Insert Into wj5 Values ('001', '快捷方式', 1, 0, 0), ('101', '合同', 2, 1, 0), ('102', '图纸', 3, 0, 0)",
            "Insert Into wj1b Values ('101', 0, '经办人', 'Auto_Yhmc', 1), ('101', 0, '金额', 'Je', 2)",
            "Insert Into wj2 Values ('101', '', '合同', 0), ('101', '01', '采购', 1), ('101', '0101', '设备', 2), ('101', '02', '销售', 3)")
        Return cFile
    End Function

    ''' <summary>A data set whose wj8 lists aRows ("xxkmc|xxklj|Yhname|AccessMm|DaType_n|zdbf|bfklj|xxksx"),
    ''' made current, and its wj8 view as the program reads it.</summary>
    Friend Function Wj8View(ByVal ParamArray aRows() As String) As DataView
        Dim cFolder As String = NewFolder()
        ' Each call copies the template JL.sdf into a new folder, so the rows inserted below never
        ' touch the template or an earlier data set.
        IO.File.Copy(IO.Path.Combine(modGlobal.shaDefaultPath, "model_sql2km", "_modDataGroup", "JL.sdf"), IO.Path.Combine(cFolder, "JL.sdf"))
        For i As Integer = 0 To aRows.Length - 1
            ' The seven extra "|" make sure a(7) exists for short rows. For example, "a|b|c|d"
            ' becomes 11 parts, with a(4) to a(7) empty. Parts past the eighth are ignored.
            Dim a() As String = (aRows(i) & "|||||||").Split("|"c)
            Using oConn As New SqliteConnection("Data Source=" & IO.Path.Combine(cFolder, "JL.sdf")), oCmd As SqliteCommand = oConn.CreateCommand()
                oConn.Open()
                ' With no column list, the values follow wj8's column order. The parameters are
                ' bound by name, so the order of AddWithValue below does not matter. Note that @bf
                ' takes bfklj (a(6)) and @bf_n takes zdbf (a(5)).
                oCmd.CommandText = "Insert Into wj8 Values (@bh, @mc, @lj, @bf, @yh, @mm, @lx, @sx, @bf_n)"
                oCmd.Parameters.AddWithValue("@bh", i + 1)
                oCmd.Parameters.AddWithValue("@mc", a(0))
                oCmd.Parameters.AddWithValue("@lj", a(1))
                oCmd.Parameters.AddWithValue("@yh", a(2))
                oCmd.Parameters.AddWithValue("@mm", a(3))
                ' An empty DaType_n becomes 2. CInt throws on text that is not a number.
                oCmd.Parameters.AddWithValue("@lx", CInt(If(a(4) = "", "2", a(4))))
                oCmd.Parameters.AddWithValue("@bf_n", CInt(If(a(5) = "", "0", a(5))))
                oCmd.Parameters.AddWithValue("@bf", a(6))
                ' An empty xxksx becomes (i + 1) * 10, so the third row gets 30 and rows keep the
                ' order they were given in. An explicit value, such as 5, overrides this.
                oCmd.Parameters.AddWithValue("@sx", CInt(If(a(7) = "", CStr((i + 1) * 10), a(7))))
                oCmd.ExecuteNonQuery()
            End Using
        Next
        ' The held connection is closed and cleared before shaDataConllPath is pointed at the new
        ' folder, so none is left open on the previous data set.
        If modGlobal.zo_JLConnObj IsNot Nothing Then modGlobal.zo_JLConnObj.Close()
        modGlobal.zo_JLConnObj = Nothing
        modGlobal.shaDataConllPath = cFolder
        Return claDatumBusi.GetJlView("wj8", "")
    End Function

    ''' <summary>The wj8 view of information databases in aFolders, signed in as admin.</summary>
    Friend Function XxkView(ByVal ParamArray aFolders() As String) As DataView
        ' Folders are named 库1, 库2 and so on, all signed in as admin/pw1. For example, two folders
        ' give "库1|f1|admin|pw1" and "库2|f2|admin|pw1", with orders 10 and 20.
        Return Wj8View(aFolders.Select(Function(c, i) "库" & (i + 1) & "|" & c & "|admin|pw1").ToArray())
    End Function

    ''' <summary>The rows of cSql on the database file cFile, one text a row, fields joined by "|".</summary>
    Friend Function Rows(ByVal cFile As String, ByVal cSql As String) As String()
        Dim aRet As New List(Of String)
        Using oConn As New SqliteConnection("Data Source=" & cFile), oCmd As SqliteCommand = oConn.CreateCommand()
            oConn.Open()
            oCmd.CommandText = cSql
            Using oReader As SqliteDataReader = oCmd.ExecuteReader()
                While oReader.Read()
                    ' Convert.ToString turns DBNull into an empty text. For example, the wj2 row
                    ' ('101', '01', '采购', 1) gives "101|01|采购|1".
                    aRet.Add(String.Join("|", Enumerable.Range(0, oReader.FieldCount).Select(Function(i) Convert.ToString(oReader.GetValue(i)))))
                End While
            End Using
        End Using
        Return aRet.ToArray()
    End Function

    ''' <summary>The data access for one information database, as forXxkSele makes it.</summary>
    Friend Function XxkBus(ByVal cFolder As String, Optional ByVal cUser As String = "admin", Optional ByVal cPw As String = "pw1") As claDatumBus2
        ' Builds a new one-row data set, which also replaces the global data set path. Its first
        ' row view is passed to CreaDatumBus2. The default credentials match the admin made by
        ' MakeXxk.
        Return claDatumBusi.CreaDatumBus2(Wj8View("库1|" & cFolder & "|" & cUser & "|" & cPw)(0))
    End Function
End Module
