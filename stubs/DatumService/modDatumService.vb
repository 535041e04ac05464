' Stand-in for the maker's web data service (WebDatumDeal.asmx), which is not available: it listens
' on the address given at its start and answers each call that DatumBusin sends over HTTP by running
' it with a local DatumBusin on the information databases of its data folder.
Imports System.Net

Module modDatumService
    ''' <summary>DatumService address data-folder, e.g. DatumService http://127.0.0.1:8080/ /srv/data</summary>
    Function Main(ByVal aArgs() As String) As Integer
        If aArgs.Length <> 2 Then
            Console.Error.WriteLine("DatumService <address, e.g. http://127.0.0.1:8080/> <data folder>")
            Return 2
        End If
        ' The service's program folder is its data folder: GetAppPath answers it.
        dllLihe_cj.modGlobal.shaDefaultPath = IO.Path.GetFullPath(aArgs(1))
        Dim oListener As New HttpListener
        oListener.Prefixes.Add(aArgs(0))
        oListener.Start()
        Console.WriteLine("DatumService " & aArgs(0) & " " & dllLihe_cj.modGlobal.shaDefaultPath)
        Do
            Dim oContext As HttpListenerContext = oListener.GetContext()
            Dim aAnswer() As Byte
            Try
                Using oReader As New IO.StreamReader(oContext.Request.InputStream, Text.Encoding.UTF8)
                    aAnswer = Text.Encoding.UTF8.GetBytes(dllLihe_cj.DatumBusin.DatumBusin.WebDeal(oReader.ReadToEnd()))
                End Using
                oContext.Response.ContentType = "text/xml; charset=utf-8"
            Catch ex As Exception
                aAnswer = Text.Encoding.UTF8.GetBytes(ex.Message)
                oContext.Response.StatusCode = 500
            End Try
            oContext.Response.OutputStream.Write(aAnswer, 0, aAnswer.Length)
            oContext.Response.Close()
        Loop
    End Function
End Module
