' Stand-in for the maker's library dllCommon_cj: checks on the file system.
Public Module namEnvironment
    ''' <summary>True where a file can be written in cPath (a missing folder is made); with bMess a
    ''' refusal shows its reason.</summary>
    Public Function DirWriteOk(ByVal cPath As String, ByVal bMess As Boolean) As Boolean
        Try
            IO.Directory.CreateDirectory(cPath)
            Dim cTest As String = IO.Path.Combine(cPath, "~" & Guid.NewGuid().ToString("N") & ".tmp")
            IO.File.WriteAllText(cTest, "")
            IO.File.Delete(cTest)
            Return True
        Catch ex As Exception
            If bMess Then
                System.Windows.Forms.MessageBox.Show(cPath & vbCrLf & ex.Message, "路径不能写入")
            End If
            Return False
        End Try
    End Function
End Module
