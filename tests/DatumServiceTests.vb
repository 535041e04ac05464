' Information databases served over the web: wj8 rows whose xxklj is the stand-in data service.
Public Class DatumServiceTests
    Implements IDisposable

    ''' <summary>
    ''' The folder the service serves; the constructor puts a new information database in it.
    ''' </summary>
    Private ReadOnly zc_Data As String = NewFolder()
    ''' <summary>
    ''' The service process. Dispose kills it after each test.
    ''' </summary>
    Private ReadOnly zo_Service As Process

    ''' <summary>Starts the stand-in data service on port 80 of this machine, on a new data folder.</summary>
    Public Sub New()
        MakeXxk(zc_Data)
        ' Runs the current host executable directly with three quoted arguments: the service's
        ' path, the address to listen on and the data folder.
        zo_Service = Process.Start(New ProcessStartInfo(Process.GetCurrentProcess().MainModule.FileName,
            """" & IO.Path.Combine(modGlobal.shaDefaultPath, "DatumService.exe") & """ http://127.0.0.1:80/ """ & zc_Data & """") With {.UseShellExecute = False})
        ' Polls port 80 up to 100 times, 100 ms apart (about ten seconds), and leaves the loop
        ' once a TCP connection succeeds. Exit For inside Using still closes that test connection.
        For i As Integer = 1 To 100
            Try
                Using oClient As New Net.Sockets.TcpClient("127.0.0.1", 80)
                    Exit For
                End Using
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Waiting for exit after the kill frees port 80 before the next test starts its own
        ' service.
        zo_Service.Kill()
        zo_Service.WaitForExit()
    End Sub

    <Fact>
    Public Sub TheAccessCheckAndATableReadGoThroughTheServiceInBothForms()
        Dim cOther As String = NewFolder()
        ' cOther gets a third group, 九组, so a read from it can be told apart from a read of
        ' zc_Data.
        RunSql(MakeXxk(cOther), "Insert Into YhzCode Values ('G9', '九组', '')")
        ' Each row is name|address|user|password. The first uses the service's base address. The
        ' second appends cOther after a colon on the .asmx address, and the third has a wrong
        ' password.
        Dim oView As DataView = Wj8View("基库|http://127.0.0.1:80/datum|admin|pw1",
                                        "路径库|http://127.0.0.1/WebDatumDeal.asmx:" & cOther & "|admin|pw1",
                                        "错码|http://127.0.0.1/datum/|admin|pw9")
        Dim oBase As claDatumBus2 = claDatumBusi.CreaDatumBus2(oView(0))
        ' Building the data layer for the first row fills Tmp_cXxkRelaPath with the service's data
        ' folder.
        Assert.Equal(zc_Data, oView(0)("Tmp_cXxkRelaPath"))
        Assert.Equal(Enums.XxkAccessQx.QwXxkAccess, oBase.GetXxkQx_n())
        Assert.Equal(2, oBase.GetXxkTable("", "YhzCode").Rows.Count)
        Dim oPath As claDatumBus2 = claDatumBusi.CreaDatumBus2(oView(1))
        Assert.Equal(Enums.XxkAccessQx.QwXxkAccess, oPath.GetXxkQx_n())
        ' Three groups, ending in 九组, show that the second row reads cOther's database.
        Assert.Equal({"管理员组", "编辑组", "九组"}, oPath.GetXxkTable("", "YhzCode").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("GroupName"))).ToArray())
        Assert.Equal(Enums.XxkAccessQx.ErrAccess, claDatumBusi.CreaDatumBus2(oView(2)).GetXxkQx_n())
    End Sub

    <Fact>
    Public Sub AnEditedGroupOfAWebDatabaseIsUpdatedAndNotAddedAgain()
        Using oForm As forXxkAccessQx = Shown(New forXxkAccessQx(Wj8View("基库|http://127.0.0.1/datum|admin|pw1")))
            ' Position 1 of the group view is 编辑组, whose note is then replaced with "改过".
            oForm.BindingContext(forXxkAccessQx.zo_YhzView).Position = 1
            Click(oForm, "but1Edit")
            Type(oForm.Pan1ediNote, "改过")
            Click(oForm, "but1Save")
        End Using
        ' G1 keeps its id and the table still has two rows, so the save updated the group rather
        ' than inserting it again.
        Assert.Equal({"G1|编辑组|改过", "Unlimited|管理员组|"}, Rows(IO.Path.Combine(zc_Data, "Zalvofen_wj.sdf"), "Select GroupId, GroupName, GroupNote From YhzCode Order By GroupId"))
    End Sub

    <Fact>
    Public Sub ValuesAndErrorsCrossTheServiceUnchanged()
        Dim oBus As claDatumBus2 = claDatumBusi.CreaDatumBus2(Wj8View("基库|http://127.0.0.1/datum|admin|pw1")(0))
        ' Leading and trailing spaces, double quotes, a question mark and a line break must all
        ' survive the trip through the service.
        Dim cNote As String = " it's ""?""" & vbCrLf & "二行 "
        Assert.Equal("", oBus.z_DatumOpera3FromArr({"Update YhCode Set MmNote= ? Where YhName='admin'"}, {cNote}))
        ' The failing transaction must report an error and keep nothing, which is why zhang's note
        ' is still "" below.
        Assert.NotEqual("", oBus.DatumExec_Tran({"Update YhCode Set MmNote='x'", "Insert Into NoSuchTable Values (1)"}))
        Dim oTable As DataTable = oBus.GetXxkTable("Select YhName, MmNote, Yhcan_i From YhCode Order By YhName", "YhCode")
        Assert.Equal(cNote, oTable.Rows(0)("MmNote"))
        Assert.Equal("", oTable.Rows(1)("MmNote"))
        Assert.Equal(GetType(Integer), oTable.Columns("Yhcan_i").DataType)
        Assert.Equal(GetType(Boolean), oBus.GetXxkTable("Select sx_yh From wj1b", "wj1b").Columns(0).DataType)
        Assert.Equal("Je", oBus.GetExeScalar("Select sx_zd From wj1b Where sx_sx=2"))
    End Sub
End Class
